''' <summary>
''' Form for creating or editing one diary appointment (date, hour, duration, employee, client,
''' location, bono and a grid of product lines), and for turning a saved appointment into a ticket.
''' Ficha is the entry point. It sets the mode (1 edit, 2 new), fills the combos once, resets the
''' controls, loads the record or applies the caller's defaults, and then shows the form modally.
''' CMD_GUARDAR runs VALIDAR_CONTROLES and then GUARDAR, which writes the header before its lines
''' and switches the form to edit mode. Button1 does the same save and then calls GUARDAR_FACTURA,
''' which writes the invoice header, lines and totals and stores the ticket ID on the appointment.
''' The fields LID_LOCAL, LID_BONO and LID_TICKET carry state between these steps; grid edits look
''' up references and refresh the total through CALCULAR_TOTALES.
''' </summary>
Public Class FRM_DIETARIO_DETALLE
    ''' <summary>
    ''' Mode of the form: 1 edits LID_LOCAL, 2 creates a new record. Ficha sets it, GUARDAR sets it
    ''' to 1 after a successful save, and it is also passed to LLENAR_COMBO_CLIENTES.
    ''' </summary>
    Dim INT_ACCION As Integer
    Dim LID_LOCAL As Long ' SI ES EDITAR --> CONTIENE EL CODIGO SELECCIONADO. SI ES NUEVO --> EL CODIGO ASIGNADO.
    ''' <summary>
    ''' Becomes True at the end of CARGAR_COMBOS, so the combos are filled only once per form
    ''' instance. It also keeps CMB_CLIENTE_SelectedValueChanged from clearing the bono while the
    ''' client combo is first being filled.
    ''' </summary>
    Dim BLN_CARGAR_COMBOS As Boolean = False
    ''' <summary>
    ''' When False, GUARDAR skips the confirmation message after inserting a new appointment.
    ''' </summary>
    Dim BLN_AVISOS As Boolean = True

    ''' <summary>
    ''' ID in TBL_FACTURAS_CABECERAS of the ticket linked to this appointment, 0 when there is none.
    ''' CARGAR, GUARDAR_FACTURA and LBL_TICKET_Click each read it again from the database before
    ''' using it.
    ''' </summary>
    Dim LID_TICKET As Long = 0
    ''' <summary>
    ''' ID in TBL_CLIENTES_BONOS of the chosen bono, saved as ID_BONO. Any later change of client
    ''' resets it to 0.
    ''' </summary>
    Dim LID_BONO As Long = 0

    ''' <summary>
    ''' Reference codes loaded by CARGAR_COMBOS. They are used as autocomplete suggestions only
    ''' while a cell of grid column 2 is being edited.
    ''' </summary>
    Dim ACSC As New AutoCompleteStringCollection

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the form ends the ShowDialog call in Ficha, so control returns to whoever
        ' opened the form.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on the first show, which happens at the end of Ficha after CARGAR. Buttons disabled
    ''' here therefore stay disabled even when LIMPIAR re-enabled Button1.
    ''' </summary>
    Private Sub FRM_DIETARIO_DETALLE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        ' Without diary rights the form closes before the user can see it.
        If BLN_SEG(INT_BLNSEG.DIETARIO) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' In read-only mode every button that writes data is disabled: delete, save, new client,
        ' bono selection and ticket creation.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False

            CMD_CLIENTE.Enabled = False
            CMD_B1.Enabled = False

            Button1.Enabled = False
        End If

        ' The ELIMINARADMIN flag removes only the delete button; saving stays available.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Detects a double click by hand. A second click within 500 ms of the previous one opens the
    ''' client's record. Example: a click at 10:00:00.000 stores that time; a click at 10:00:00.300
    ''' gives Now minus 500 ms = 09:59:59.800, which is earlier than the stored time, so the record
    ''' opens.
    ''' </summary>
    Private Sub CMB_CLIENTE_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CMB_CLIENTE.MouseClick
        ' Static keeps the time of the previous click between calls. The 1900 value marks "no
        ' click yet", so the first click only records the time.
        Static dt_fecha As Date = "01/01/1900"

        If dt_fecha.Date = "01/01/1900" Then
            dt_fecha = Date.Now
        Else
            If Date.Now.AddMilliseconds(-500) < dt_fecha Then
                Dim LID As Long = COMBO_FORMATO(Me.CMB_CLIENTE)

                ' Only client IDs above 1 open the record; with an ID of 0 or 1 the click only
                ' refreshes the stored time.
                If LID > 1 Then
                    ' Opens the client form in edit mode, then refills the combo so any change
                    ' made there shows up, and selects the same client again.
                    Dim ficha As New FRM_CLIENTES_DETALLE
                    ficha.Ficha(1, LID)
                    LLENAR_COMBO_CLIENTES(Me.CMB_CLIENTE, INT_ACCION, True)
                    Me.CMB_CLIENTE.SelectedValue = LID

                    ' If the client can no longer be found in the refilled list, the combo text is
                    ' empty and the form falls back to LID_PRIMER_CLIENTE.
                    If Me.CMB_CLIENTE.Text = "" Then
                        Me.CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
                    End If
                End If
            End If

            ' Every click after the first updates the stored time, so a third click is measured
            ' from the second one.
            dt_fecha = Date.Now
        End If
    End Sub


    ''' <summary>
    ''' Entry point for the form. Mode 1 loads record LID. Mode 2 starts a new record prefilled with
    ''' Fecha, Hora, Empleado, Cliente and bono. Fecha is passed ByRef, so when it arrives as
    ''' Nothing the caller's variable is also set to today. The call blocks until the form is
    ''' disposed.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0, Optional ByRef Fecha As DateTime = Nothing, Optional ByVal Hora As String = "10:00", Optional ByVal Empleado As Integer = 1, Optional ByVal Cliente As Long = 0, Optional ByVal bono As Long = 0, Optional ByVal bln_Aviso As Boolean = True)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        BLN_AVISOS = bln_Aviso

        ' The combos must hold their items before LIMPIAR and CARGAR set Text and SelectedValue on
        ' them.
        CARGAR_COMBOS()
        LIMPIAR()

        TXT_DESCRIPCION.Select()
        Select Case sACCION
            Case 1
                CARGAR(LID_LOCAL)
            Case 2
                ' Comparing with Nothing tests for the default DateTime value, that is, a date the
                ' caller did not supply.
                If Fecha = Nothing Then
                    Fecha = Today.Date
                End If
                Me.DTP_FECHA.Value = Fecha
                Me.CMB_HORA.Text = Hora
                ' The integer becomes text that matches one of the items 1..LID_NUMERO_EMPLEADOS
                ' added by CARGAR_COMBOS.
                Me.CMB_EMPLEADO.Text = Empleado
                ' The client is set before LID_BONO below. Changing the client clears the bono, so
                ' the reverse order would lose the bono passed in.
                If Cliente > 0 Then
                    Me.CMB_CLIENTE.SelectedValue = Cliente
                End If
                ' The displayed text needs two lookups: BONO from the client's bono row, then
                ' NOMBRE of that bono type. Example: bono 42 whose BONO is 7 shows "(42) "
                ' followed by the name of type 7.
                If bono > 0 Then
                    LID_BONO = bono
                    TXT_BONO.Text = "(" & bono & ") " & STR_SCALAR("SELECT NOMBRE FROM TBL_AUX_BONOS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LNG_SCALAR("SELECT BONO FROM TBL_CLIENTES_BONOS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & bono, "", ""), "", "")
                End If
        End Select

        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Default values for a blank appointment: today, no hour, 15 minutes, no employee, empty
    ''' description, reminder on, no ticket label, ticket button enabled.
    ''' </summary>
    Private Sub LIMPIAR()
        Me.DTP_FECHA.Value = Today.Date
        Me.CMB_HORA.Text = ""
        Me.CMB_TIEMPO.Text = "15"
        Me.CMB_EMPLEADO.Text = ""
        Me.TXT_DESCRIPCION.Text = ""
        Me.CHK_AVISO.Checked = True

        Me.LBL_TICKET.Visible = False
        Me.Button1.Enabled = True
    End Sub


    ''' <summary>
    ''' Fills the employee, hour, client and location combos and the autocomplete list of reference
    ''' codes. After the first successful pass it does nothing.
    ''' </summary>
    Private Sub CARGAR_COMBOS()
        Dim STR_SQL As String = ""

        If BLN_CARGAR_COMBOS Then Exit Sub

        'CARGAR EMPLEADOS
        Me.CMB_EMPLEADO.Items.Clear()
        ' Employees are simply the numbers 1 to LID_NUMERO_EMPLEADOS; with a count of 0 or less
        ' the list stays empty.
        For i As Integer = 1 To LID_NUMERO_EMPLEADOS
            Me.CMB_EMPLEADO.Items.Add(i)
        Next

        LLENAR_COMBO(Me.CMB_HORA, "SELECT HORA FROM TBL_DIETARIO_HORAS WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY HORA", "HORA", "HORA")
        'CARGAR CLIENTES

        LLENAR_COMBO_CLIENTES(Me.CMB_CLIENTE, INT_ACCION, False)
        ' Clears the selection that filling the list may leave behind, so a new appointment starts
        ' with no client.
        CMB_CLIENTE.SelectedValue = 0
        CMB_CLIENTE.Text = ""

        ' Only locations not marked ELIMINADO are offered; the ID is the value and UBICACION the
        ' displayed text.
        STR_SQL = "SELECT ID, UBICACION FROM TBL_DIETARIO_UBICACIONES WHERE ID_USUARIO = " & LID_LOGIN & " AND ELIMINADO = 0 "
        LLENAR_COMBO(CMB_UBICACION, STR_SQL, "UBICACION", "ID")

        ' Emptied first so that no codes are kept from an earlier fill.
        ACSC.Clear()
        ' Any error while reading codes is swallowed. The autocomplete list then stays partial or
        ' empty, and BLN_CARGAR_COMBOS is still set, so the list is not retried.
        Try
            STR_SQL = "SELECT * FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
            ' References belong to the group when LID_GRUPO > 0 and BLN_REFERENCIAS are both set,
            ' and to the logged user otherwise. Every TBL_REFERENCIAS lookup in this form repeats
            ' this same scope rule.
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If

            ' The query runs on the web service at STR_SERVIDOR, which returns a DataTable; the
            ' service object is disposed after the rows are read.
            With New SoldaVioWs.Services
                .Url = STR_SERVIDOR & "/Services.asmx"
                Dim dt_tabla As DataTable = .DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                Dim dt_reader As DataTableReader = dt_tabla.CreateDataReader
                While dt_reader.Read
                    ACSC.Add(dt_reader.Item("CODIGO").ToString)
                End While
                dt_reader.Close()

                .Dispose()
            End With

        Catch EX As Exception

        End Try

        BLN_CARGAR_COMBOS = True
    End Sub


    ''' <summary>
    ''' Loads one appointment by ID within the logged user's rows. If no row matches, the controls
    ''' keep the LIMPIAR defaults. Any exception ends loading quietly and leaves the fields that
    ''' were already set.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        Dim STR_SQL As String = ""

        STR_SQL = "SELECT * FROM TBL_DIETARIO WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        Try

            With New SoldaVioWs.Services
                .Url = STR_SERVIDOR & "/Services.asmx"
                Dim dt_tabla As DataTable = .DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                Dim dt_reader As DataTableReader = dt_tabla.CreateDataReader
                While dt_reader.Read
                    ' Date and hour go through STR_FORMATO so that the database text matches the
                    ' formats the picker and the hour combo expect.
                    Me.DTP_FECHA.Text = STR_FORMATO(dt_reader.Item("FECHA").ToString, INT_FORMATOS.FECHA_CORTA, 2)

                    Me.CMB_HORA.Text = STR_FORMATO(dt_reader.Item("HORA").ToString, INT_FORMATOS.HORA, 2)

                    Me.CMB_TIEMPO.Text = STR_FORMATO(dt_reader.Item("TIEMPO").ToString.Trim, INT_FORMATOS.TEXTO, 2)
                    Me.CMB_EMPLEADO.Text = STR_FORMATO(dt_reader.Item("EMPLEADO").ToString.Trim, INT_FORMATOS.TEXTO, 2)

                    ' Setting the client fires CMB_CLIENTE_SelectedValueChanged, which resets
                    ' LID_BONO. That is why ID_BONO is read only after this line.
                    Me.CMB_CLIENTE.SelectedValue = LNG_FILTRO(dt_reader.Item("CLIENTE").ToString)

                    Me.CMB_UBICACION.SelectedValue = LNG_FILTRO(dt_reader.Item("UBICACION").ToString)

                    Me.TXT_DESCRIPCION.Text = STR_FORMATO(dt_reader.Item("DESCRIPCION").ToString.Trim, INT_FORMATOS.TEXTO, 2)
                    ' CBool accepts text such as "True" or numeric text. A value it cannot convert
                    ' throws, and the remaining fields are then left unloaded.
                    Me.CHK_AVISO.Checked = CBool(dt_reader.Item("AVISO").ToString.Trim)

                    LID_TICKET = LNG_FILTRO(dt_reader.Item("ID_FACTURA").ToString)
                    ' The ticket label appears only when the ID is above 0 and the header both
                    ' exists and is not marked deleted. VB's And does not short-circuit, so both
                    ' scalar queries run even when LID_TICKET is 0.
                    If LID_TICKET > 0 And LNG_SCALAR("SELECT ELIMINADO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET, "", "") = 0 And LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET, "", "") > 0 Then
                        Dim STR_NUMERO As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET, "", "")
                        Me.LBL_TICKET.Visible = True
                        ' With a live ticket the create-ticket button is disabled, so the form
                        ' cannot make a second ticket from the same appointment.
                        Me.Button1.Enabled = False
                        ' Tag keeps the ticket ID next to the visible number.
                        Me.LBL_TICKET.Tag = LID_TICKET
                        Me.LBL_TICKET.Text = "Ticket creado: " & STR_NUMERO
                    End If

                    LID_BONO = LNG_FILTRO(dt_reader.Item("ID_BONO").ToString)
                    ' The bono text is shown only when the bono row points to a bono type with ID
                    ' above 0; LID_BONO itself keeps the stored value either way.
                    If LID_BONO > 0 Then
                        Dim LID_BONO2 As Long = LNG_SCALAR("SELECT BONO FROM TBL_CLIENTES_BONOS WHERE ID = " & LID_BONO, "", "")
                        If LID_BONO2 > 0 Then
                            TXT_BONO.Text = "(" & LID_BONO & ") " & STR_SCALAR("SELECT NOMBRE FROM TBL_AUX_BONOS WHERE ID = " & LID_BONO2, "", "")
                        End If
                    End If

                    ' Runs inside the read loop, once for each matching header row.
                    CARGAR_LINEAS(LID)
                End While
                dt_reader.Close()

                .Dispose()
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid with the appointment's non-deleted lines. Note that the query filters on
    ''' LID_LOCAL, not on the LID argument. Grid columns are: 0 line ID, 1 reference ID, 2 code, 3
    ''' description, 4 quantity, 5 price. The price comes from the reference's current PVP, not from
    ''' anything stored on the line.
    ''' </summary>
    Private Sub CARGAR_LINEAS(ByVal LID As Long)
        Dim STR_SQL As String = ""

        Try
            STR_SQL = "SELECT * FROM TBL_DIETARIO_REF WHERE ELIMINADO = 0 AND ID_DIETARIO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            With New SoldaVioWs.Services
                .Url = STR_SERVIDOR & "/Services.asmx"
                Dim dt_tabla As DataTable = .DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                Dim dt_reader As DataTableReader = dt_tabla.CreateDataReader

                Dim LID_REFERENCIA As Long
                Dim STR_PVP As String
                ' Cleared before refilling, so calling this again does not duplicate rows.
                Me.GRID_LINEAS.Rows.Clear()
                While dt_reader.Read
                    LID_REFERENCIA = LNG_FILTRO(dt_reader.Item("ID_REFERENCIA").ToString)
                    STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    STR_PVP = STR_SCALAR(STR_SQL, "", "")

                    STR_SQL = "SELECT ELIMINADO FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    Dim STR_REFERENCIA As String = ""
                    ' The code is filled only while the reference is not marked deleted. A line
                    ' whose reference was deleted keeps its ID and description but shows no code.
                    If LNG_SCALAR(STR_SQL, "", "") = 0 Then
                        STR_SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        STR_REFERENCIA = STR_SCALAR(STR_SQL, "", "")
                    End If
                    GRID_LINEAS.Rows.Add(New Object() {STR_FORMATO(dt_reader.Item("ID").ToString, INT_FORMATOS.ENTERO, 2), _
                                                       STR_FORMATO(dt_reader.Item("ID_REFERENCIA").ToString, INT_FORMATOS.ENTERO, 2), _
                                                       STR_FORMATO(STR_REFERENCIA, INT_FORMATOS.TEXTO, 2), _
                                                       STR_FORMATO(dt_reader.Item("DESCRIPCION").ToString, INT_FORMATOS.TEXTO, 2), _
                                                       STR_FORMATO(dt_reader.Item("CANTIDAD").ToString, INT_FORMATOS.TEXTO, 2), _
                                                       STR_FORMATO(STR_PVP, INT_FORMATOS.MONEDA, 2)})

                End While
                dt_reader.Close()

                .Dispose()
            End With
            ' Totals are recalculated only when the whole load succeeded, since an exception skips
            ' this call.
            CALCULAR_TOTALES()
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' The form closes only when validation and saving both succeed; otherwise it stays open with
    ''' the user's input.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' For a new record, delete just closes the form. For an existing record it marks the header
    ''' ELIMINADO = 1 after confirmation and leaves its lines untouched. With YesNoCancel, both No
    ''' and Cancel do nothing.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_SQL As String = ""

        Select Case INT_ACCION
            Case 2
                Me.Dispose()
            Case 1
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    STR_SQL = "UPDATE TBL_DIETARIO SET ELIMINADO = 1 WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(STR_SQL, "", "") Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Writes the header first, then the lines. It returns False at the first failed statement;
    ''' statements already run stay in the database. On success the form switches to edit mode.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""

        Select Case INT_ACCION
            Case 2
                ' LID_LOCAL gets its value from OBTENER_ID before the insert. The INSERT itself
                ' lists no ID column, and the line inserts below use LID_LOCAL as ID_DIETARIO, so
                ' they link correctly only when the stored row receives that same ID.
                LID_LOCAL = OBTENER_ID("TBL_DIETARIO", "ID")

                STR_SQL = "INSERT INTO TBL_DIETARIO (ID_USUARIO, FECHA, HORA, TIEMPO, DESCRIPCION, EMPLEADO, CLIENTE, ID_BONO, UBICACION, AVISO, ELIMINADO)"
                STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","

                STR_SQL = STR_SQL & SQL_FORMATO(Me.DTP_FECHA.Text, INT_FORMATOS.FECHA_CORTA, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(Me.CMB_HORA.Text, INT_FORMATOS.TEXTO, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(Me.CMB_TIEMPO.Text, INT_FORMATOS.ENTERO, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(Me.TXT_DESCRIPCION.Text, INT_FORMATOS.TEXTO, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(Me.CMB_EMPLEADO.Text, INT_FORMATOS.ENTERO, 2) & ","
                ' LID_BONO is written as a plain number; 0 means no bono.
                STR_SQL = STR_SQL & COMBO_FORMATO(Me.CMB_CLIENTE) & "," & LID_BONO & ","
                STR_SQL = STR_SQL & COMBO_FORMATO(Me.CMB_UBICACION) & ","
                STR_SQL = STR_SQL & BOOL_FORMATO(Me.CHK_AVISO.Checked) & ",0)"
            Case 1
                STR_SQL = "UPDATE TBL_DIETARIO"
                STR_SQL = STR_SQL & " SET FECHA = " & SQL_FORMATO(Me.DTP_FECHA.Text, INT_FORMATOS.FECHA_CORTA, 2)
                STR_SQL = STR_SQL & " ,HORA = " & SQL_FORMATO(Me.CMB_HORA.Text, INT_FORMATOS.TEXTO, 2)
                STR_SQL = STR_SQL & " ,TIEMPO = " & SQL_FORMATO(Me.CMB_TIEMPO.Text, INT_FORMATOS.ENTERO, 2)
                STR_SQL = STR_SQL & " ,DESCRIPCION = " & SQL_FORMATO(Me.TXT_DESCRIPCION.Text, INT_FORMATOS.TEXTO, 2)
                STR_SQL = STR_SQL & " ,EMPLEADO = " & SQL_FORMATO(Me.CMB_EMPLEADO.Text, INT_FORMATOS.ENTERO, 2)
                STR_SQL = STR_SQL & " ,CLIENTE = " & COMBO_FORMATO(Me.CMB_CLIENTE)
                STR_SQL = STR_SQL & " ,ID_BONO = " & LID_BONO
                STR_SQL = STR_SQL & " ,UBICACION = " & COMBO_FORMATO(Me.CMB_UBICACION)
                STR_SQL = STR_SQL & " ,AVISO = " & BOOL_FORMATO(Me.CHK_AVISO.Checked)
                STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End Select


        ' The success message appears only for new records and only while BLN_AVISOS is set.
        If SQL_QUERY(STR_SQL, "", "") Then
            If INT_ACCION = 2 Then
                If BLN_AVISOS Then
                    MsgBox("LA CITA SE HA CREADO CON ÉXITO PARA EL DIA " & DTP_FECHA.Value.ToShortDateString & " A LAS " & Me.CMB_HORA.Text & " HORAS", MsgBoxStyle.Exclamation)
                End If
            End If
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        End If


        Select Case INT_ACCION
            Case 2
                ' The loop stops one row early and leaves out the grid's last, blank row for new
                ' entries. Example: 3 rows (2 lines plus the blank one) give I = 0..1.
                For I As Integer = 0 To Me.GRID_LINEAS.Rows.Count - 2

                    STR_SQL = " INSERT INTO TBL_DIETARIO_REF (ID_USUARIO, ID_DIETARIO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, ELIMINADO)"
                    STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                    ' STR_FILTRO is applied to the reference ID and code cells, which can be empty
                    ' when the user typed only a description.
                    STR_SQL = STR_SQL & SQL_FORMATO(STR_FILTRO(Me.GRID_LINEAS.Item(1, I).Value), INT_FORMATOS.ENTERO, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(STR_FILTRO(Me.GRID_LINEAS.Item(2, I).Value), INT_FORMATOS.TEXTO, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(Me.GRID_LINEAS.Item(3, I).Value.ToString, INT_FORMATOS.TEXTO, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(Me.GRID_LINEAS.Item(4, I).Value.ToString, INT_FORMATOS.ENTERO, 2) & ",0)"

                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL DIETARIO ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                Next
            Case 1
                ' No line has ID 0, so with every line removed from the grid all stored lines are marked deleted.
                Dim STR_IDS As String = "0,"
                ' Each row is updated when its cell-0 ID already belongs to this appointment, and
                ' inserted otherwise. Every ID written is collected so that the step afterwards
                ' can mark all other stored lines as deleted.
                For I As Integer = 0 To Me.GRID_LINEAS.Rows.Count - 2


                    ' Rows added in the grid have no stored ID, so this is 0 for them, the count
                    ' finds nothing and the row is inserted.
                    Dim LID_COD As Long = GRID_LINEAS.Rows(I).Cells(0).Value
                    ' The count is restricted to this appointment and user, so an ID that belongs
                    ' to another appointment is treated as a new line.
                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_DIETARIO_REF WHERE ID = " & LID_COD & " AND ID_DIETARIO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then
                        STR_SQL = " UPDATE TBL_DIETARIO_REF SET"
                        STR_SQL = STR_SQL & " ID_REFERENCIA = " & SQL_FORMATO(STR_FILTRO(Me.GRID_LINEAS.Item(1, I).Value), INT_FORMATOS.ENTERO, 2) & ","
                        STR_SQL = STR_SQL & " COD_REFERENCIA = " & SQL_FORMATO(STR_FILTRO(Me.GRID_LINEAS.Item(2, I).Value), INT_FORMATOS.TEXTO, 2) & ","
                        STR_SQL = STR_SQL & " DESCRIPCION = " & SQL_FORMATO(Me.GRID_LINEAS.Item(3, I).Value.ToString, INT_FORMATOS.TEXTO, 2) & ","
                        STR_SQL = STR_SQL & " CANTIDAD = " & SQL_FORMATO(Me.GRID_LINEAS.Item(4, I).Value.ToString, INT_FORMATOS.ENTERO, 2)
                        STR_SQL = STR_SQL & " WHERE ID = " & LID_COD & " AND ID_USUARIO = " & LID_LOGIN
                    Else
                        ' As with the header, the new ID comes from OBTENER_ID while the INSERT
                        ' lists no ID column. The delete step below keeps this line only if the
                        ' stored row gets that ID.
                        LID_COD = OBTENER_ID("TBL_DIETARIO_REF", "ID")
                        STR_SQL = " INSERT INTO TBL_DIETARIO_REF (ID_USUARIO, ID_DIETARIO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, ELIMINADO)"
                        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(STR_FILTRO(Me.GRID_LINEAS.Item(1, I).Value), INT_FORMATOS.ENTERO, 2) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(STR_FILTRO(Me.GRID_LINEAS.Item(2, I).Value), INT_FORMATOS.TEXTO, 2) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(Me.GRID_LINEAS.Item(3, I).Value.ToString, INT_FORMATOS.TEXTO, 2) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(Me.GRID_LINEAS.Item(4, I).Value.ToString, INT_FORMATOS.ENTERO, 2) & ",0)"
                    End If

                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL DIETARIO ...", MsgBoxStyle.Exclamation)
                        Return False
                    Else
                        ' Example: rows with IDs 5 and 8 build "0,5,8,", which becomes "0,5,8"
                        ' after the trailing comma is cut.
                        STR_IDS = STR_IDS & LID_COD.ToString & ","
                    End If
                Next

                ' STR_IDS starts as "0," and is only ever appended to, so this branch is always
                ' taken.
                If STR_IDS <> "" Then
                    STR_IDS = STR_IDS.Substring(0, Len(STR_IDS) - 1)

                    ' Lines of this appointment whose ID is not in the list, such as rows the user
                    ' removed from the grid, are marked deleted rather than removed.
                    STR_SQL = "UPDATE TBL_DIETARIO_REF SET ELIMINADO = 1 WHERE ID_DIETARIO = " & LID_LOCAL & " AND ID NOT IN (" & STR_IDS & ") AND ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL DIETARIO ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                End If
        End Select
        ' After a successful save the record exists, so a later save from this form instance
        ' updates it instead of inserting it again.
        INT_ACCION = 1
        Return True
    End Function


    ''' <summary>
    ''' Checks the required fields in order, focusing the first one that fails, then checks for
    ''' clashes with other bookings. BLN_TICKET adds a client-bono check; both callers in this form
    ''' omit it, so that check is skipped for them.
    ''' </summary>
    Private Function VALIDAR_CONTROLES(Optional ByVal BLN_TICKET As Boolean = False) As Boolean
        Dim STR_SQL As String = ""

        ' EndEdit commits any cell still being edited, so CellEndEdit runs first and the grid
        ' values used later are current.
        Me.GRID_LINEAS.EndEdit()
        CALCULAR_TOTALES()

        If Me.CMB_HORA.Text = "" Then
            MsgBox("DEBE SELECCIONAR UNA HORA DE LA LISTA ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            Me.CMB_HORA.Focus()
            Return False
        End If

        If Me.TXT_DESCRIPCION.Text = "" Then
            MsgBox("EL CAMPO DESCRIPCION NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            Me.TXT_DESCRIPCION.Focus()
            Return False
        End If

        ' After this check the CLng conversions of the duration below receive numeric text.
        If Not IsNumeric(Me.CMB_TIEMPO.Text) Then
            MsgBox("EL CAMPO TIEMPO DEBE SER UN NÚMERO DE MINUTOS ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            Me.CMB_TIEMPO.Focus()
            Return False
        End If

        If Me.CMB_EMPLEADO.Text = "" Then
            MsgBox("EL CAMPO EMPLEADO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            Me.CMB_EMPLEADO.Focus()
            Return False
        End If

        ' End of the range of slots used by the booking: start hour plus (duration − 15) minutes.
        ' Example: 10:00 for 45 minutes gives 10:30, so the range 10:00–10:30 covers the slots
        ' starting at 10:00, 10:15 and 10:30.
        Dim STR_CONTROL_HORAS As String = DateAdd(DateInterval.Minute, CLng(CMB_TIEMPO.Text) - 15, CDate(STR_FORMATO(Me.CMB_HORA.Text, INT_FORMATOS.HORA, 2))).ToString

        ' ID of this user's location named 'NO ASIGNADO'. Choosing that location never causes a
        ' clash by location.
        Dim LID_EMPLEADOS_NO_ASIGNADO As Long = LNG_SCALAR("SELECT ID FROM TBL_DIETARIO_UBICACIONES WHERE UBICACION = 'NO ASIGNADO' AND ID_USUARIO = " & LID_LOGIN, "", "")

        ' Bookings longer than 15 minutes are checked against every hour in the range; shorter
        ' ones are checked only against the exact start hour.
        If CLng(CMB_TIEMPO.Text) > 15 Then

            STR_SQL = " SELECT ID FROM CS_DIETARIO_RESERVAS "
            STR_SQL = STR_SQL & " WHERE FECHA = " & SQL_FORMATO(Me.DTP_FECHA.Text, INT_FORMATOS.FECHA_CORTA, 2)
            STR_SQL = STR_SQL & " AND HORA BETWEEN " & SQL_FORMATO(Me.CMB_HORA.Text, INT_FORMATOS.HORA, 2)
            STR_SQL = STR_SQL & " AND " & SQL_FORMATO(STR_FORMATO(STR_CONTROL_HORAS, INT_FORMATOS.HORA, 2), INT_FORMATOS.HORA, 2)
            STR_SQL = STR_SQL & " AND (EMPLEADO = " & LNG_FILTRO(Me.CMB_EMPLEADO.Text)
            ' The location adds an OR condition only when a real location other than 'NO ASIGNADO'
            ' is selected. A booking then clashes when either the employee or the location is
            ' taken.
            If COMBO_FORMATO(CMB_UBICACION) > 0.0 And COMBO_FORMATO(CMB_UBICACION) <> LID_EMPLEADOS_NO_ASIGNADO Then
                STR_SQL = STR_SQL & " OR UBICACION = " & COMBO_FORMATO(CMB_UBICACION)
            End If
            STR_SQL = STR_SQL & ") AND ID_USUARIO = " & LID_LOGIN

        Else

            STR_SQL = " SELECT ID FROM CS_DIETARIO_RESERVAS WHERE FECHA = " & SQL_FORMATO(Me.DTP_FECHA.Text, INT_FORMATOS.FECHA_CORTA, 2)
            STR_SQL = STR_SQL & " AND HORA = " & SQL_FORMATO(Me.CMB_HORA.Text, INT_FORMATOS.HORA, 2)
            STR_SQL = STR_SQL & " AND (EMPLEADO = " & LNG_FILTRO(Me.CMB_EMPLEADO.Text)
            If COMBO_FORMATO(CMB_UBICACION) > 0.0 And COMBO_FORMATO(CMB_UBICACION) <> LID_EMPLEADOS_NO_ASIGNADO Then
                STR_SQL = STR_SQL & " OR UBICACION = " & COMBO_FORMATO(CMB_UBICACION)
            End If

            STR_SQL = STR_SQL & ") AND ID_USUARIO = " & LID_LOGIN

        End If

        ' When editing, the record's own reservation is excluded, so saving it unchanged does not
        ' clash with itself.
        If INT_ACCION = 1 Then STR_SQL = STR_SQL & " AND ID <> " & Me.LID_LOCAL
        ' Any result above 0 counts as a clash and blocks the save.
        If LNG_SCALAR(STR_SQL, "", "") > 0 Then
            MsgBox("LA HORA Y/O UBICACION YA ESTAN RESERVADAS", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            Return False
        End If



        If BLN_TICKET Then
            ' With the ticket check on, a selected client without a bono fails validation.
            If COMBO_FORMATO(CMB_CLIENTE) > 0 And LID_BONO = 0 Then
                MsgBox("EL CLIENTE SELECCIONADO NO TIENE ASIGNADO UN BONO O UN TICKET CREADO. ASIGNELO O CREE UN TICKET.", MsgBoxStyle.OkOnly)
                Me.CMB_CLIENTE.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' The next client ID is taken before the new-client form opens, and after it closes the combo
    ''' is refilled and that ID is selected. This picks the new client only when the client created
    ''' receives that ID; otherwise the fallback below applies.
    ''' </summary>
    Private Sub CMD_CLIENTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE.Click
        Dim LID As Long = OBTENER_ID("TBL_CLIENTES", "ID")

        FRM_CLIENTES_DETALLE.Ficha(2, 0)

        LLENAR_COMBO_CLIENTES(Me.CMB_CLIENTE, INT_ACCION, True)
        Me.CMB_CLIENTE.SelectedValue = LID

        If Me.CMB_CLIENTE.Text = "" Then
            Me.CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
        End If
    End Sub

    ''' <summary>
    ''' F2 searches earlier non-deleted appointments whose description contains the typed text.
    ''' Grouping by description and duration, with MIN(ID), lists each distinct pair once. Choosing
    ''' one copies its description and duration into this form.
    ''' </summary>
    Private Sub TXT_DESCRIPCION_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_DESCRIPCION.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                Dim STR_SQL As String = ""
                ' Single quotes are doubled so that the typed text stays inside the SQL string
                ' literal.
                STR_SQL = "SELECT MIN(ID) AS ID, DESCRIPCION, TIEMPO FROM TBL_DIETARIO WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND DESCRIPCION LIKE '%" & TXT_DESCRIPCION.Text.Replace("'", "''") & "%' GROUP BY DESCRIPCION, TIEMPO "
                FRM_SELECCION.FICHA(STR_SQL, "BUSCAR TEXTO")
                Dim lid_buscado As Long = FRM_SELECCION.ID_BUSCADO
                If lid_buscado > 0 Then
                    TXT_DESCRIPCION.Text = STR_SCALAR("SELECT DESCRIPCION FROM TBL_DIETARIO WHERE ELIMINADO = 0 AND ID = " & lid_buscado & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    CMB_TIEMPO.Text = STR_SCALAR("SELECT TIEMPO FROM TBL_DIETARIO WHERE ELIMINADO = 0 AND ID = " & lid_buscado & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                End If
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' F2 searches clients whose name contains the typed text and puts the chosen client's name
    ''' into the combo text.
    ''' </summary>
    Private Sub CMB_CLIENTE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CMB_CLIENTE.KeyDown
        Dim STR_SQL As String = ""
        Dim LID_SELECCIONADO As Long

        Select Case e.KeyCode
            Case Keys.F2
                'CONTROL DE SEGURIDAD DE DATOS
                'OCULTAR DATOS DE CLIENTE
                Dim bln_seg_oc_detalles_cliente As Boolean = True

                ' The second Case compares against True, so it is the branch taken when BLN_SEG
                ' returns True. In that case the phone, mobile and email columns are masked in the
                ' search results.
                Select Case BLN_SEG(INT_BLNSEG.DATOSCLIENTES)
                    Case False
                        STR_SQL = " SELECT ID, NOM AS NOMBRE, TELEFONO, MOVIL, EMAIL "
                    Case bln_seg_oc_detalles_cliente
                        STR_SQL = " Select ID, NOM As NOMBRE, '*******' AS TELEFONO, '*******' AS MOVIL, '*******' AS EMAIL "
                End Select
                STR_SQL = STR_SQL & " FROM CS_CLIENTES WHERE ELIMINADO = 0 AND NOM LIKE '%" & Me.CMB_CLIENTE.Text.Replace("'", "''") & "%' AND ID_USUARIO = " & LID_LOGIN


                FRM_SELECCION.FICHA(STR_SQL, "BUSCAR CLIENTE")
                LID_SELECCIONADO = FRM_SELECCION.ID_BUSCADO

                If LID_SELECCIONADO > 0 Then
                    Dim NOM As String = STR_SCALAR("SELECT NOM FROM CS_CLIENTES WHERE ID = " & LID_SELECCIONADO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    Me.CMB_CLIENTE.Text = NOM
                End If
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Once the combos are filled, any change of client drops the bono, because a bono belongs to
    ''' one client. While the combos are still being filled this reset is skipped.
    ''' </summary>
    Private Sub CMB_CLIENTE_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_CLIENTE.SelectedValueChanged
        If Not BLN_CARGAR_COMBOS Then Exit Sub

        Me.TXT_BONO.Text = ""
        LID_BONO = 0
    End Sub

    ''' <summary>
    ''' Column 2 is the reference code. A code typed there is looked up without regard to case. An
    ''' unknown code is blanked; a known one fills the reference ID, description and price. Column 4
    ''' is the quantity: an empty value, "0" or "00" is replaced by 1. Totals are refreshed after
    ''' either edit.
    ''' </summary>
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit
        Dim STR_SQL As String = ""

        If Me.GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            Dim STR_CODIGO As String = GRID_LINEAS.Item("Referencia", Me.GRID_LINEAS.CurrentRow.Index).Value
            ' Leaving the cell with no value at all skips the lookup.
            If STR_CODIGO Is Nothing Then Exit Sub

            ' UPPER on the column and ToUpper on the formatted literal make the comparison ignore
            ' case on both sides.
            STR_SQL = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND UPPER(CODIGO) = " & SQL_FORMATO(STR_CODIGO, INT_FORMATOS.TEXTO, 2).ToString.ToUpper
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If


            Dim LID_REFERENCIA As Long = LNG_SCALAR(STR_SQL, "", "")
            If LID_REFERENCIA = 0 Then
                GRID_LINEAS.Item("Referencia", Me.GRID_LINEAS.CurrentRow.Index).Value = ""
                Exit Sub
            Else
                GRID_LINEAS.Item("id_referencia", Me.GRID_LINEAS.CurrentRow.Index).Value = LID_REFERENCIA
            End If

            STR_SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If
            GRID_LINEAS.Item("Nombre", Me.GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")

            STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If

            GRID_LINEAS.Item("Pvp", Me.GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR(STR_SQL, "", ""), INT_FORMATOS.MONEDA, 2)
            CALCULAR_TOTALES()
        End If

        If Me.GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            ' A blank cell also matches here, since VB compares Nothing equal to "".
            If GRID_LINEAS.Item("cantidad", Me.GRID_LINEAS.CurrentRow.Index).Value = "" Or GRID_LINEAS.Item("cantidad", Me.GRID_LINEAS.CurrentRow.Index).Value = "0" Or GRID_LINEAS.Item("cantidad", Me.GRID_LINEAS.CurrentRow.Index).Value = "00" Then
                GRID_LINEAS.Item("cantidad", Me.GRID_LINEAS.CurrentRow.Index).Value = "1"
            End If

            CALCULAR_TOTALES()
        End If
    End Sub

    ''' <summary>
    ''' Turns off the exceptions the grid raises for values it cannot format or parse.
    ''' </summary>
    Private Sub GRID_LINEAS_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GRID_LINEAS.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>
    ''' The grid reuses one editing TextBox across cells, so the autocomplete settings are set on
    ''' every edit: on for column 2, off everywhere else. Removing each handler before adding it
    ''' keeps a single subscription however often this event fires.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim t_Text As TextBox = CType(e.Control, TextBox)

            If Me.GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                t_Text.AutoCompleteCustomSource = ACSC
                t_Text.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                t_Text.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else
                t_Text.AutoCompleteCustomSource = Nothing
                t_Text.AutoCompleteMode = AutoCompleteMode.None
                t_Text.AutoCompleteSource = AutoCompleteSource.None
            End If

            RemoveHandler t_Text.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler t_Text.KeyPress, AddressOf VALIDAR_KEYPRESS

            RemoveHandler t_Text.KeyDown, AddressOf VALIDAR_KEYDOWN
            AddHandler t_Text.KeyDown, AddressOf VALIDAR_KEYDOWN

        End If
    End Sub

    ''' <summary>
    ''' F2 while editing the description column searches references by the description text and
    ''' fills the whole row: reference ID, code, description, quantity 1 and price.
    ''' </summary>
    Private Sub VALIDAR_KEYDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If Me.GRID_LINEAS.CurrentCell.ColumnIndex = 3 Then
            Select Case e.KeyCode
                Case Keys.F2
                    ' Commits the typed text so that the Nombre cell holds it before it is used as
                    ' the search term.
                    Me.GRID_LINEAS.EndEdit()
                    If GRID_LINEAS.Item("Nombre", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Exit Sub
                    Dim STR_STR As String = STR_FILTRO(GRID_LINEAS.Item("Nombre", Me.GRID_LINEAS.CurrentRow.Index).Value)
                    ' This search uses CS_REFERENCIAS filtered by user only, while the lookups
                    ' after the selection use the usual group-or-user scope.
                    Dim STR_SQL As String = "SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND DESCRIPCION LIKE '%" & STR_STR & "%' AND ID_USUARIO = " & LID_LOGIN
                    FRM_SELECCION.FICHA(STR_SQL, "BUSCAR REFERENCIA")
                    Dim lid_buscado As Long = FRM_SELECCION.ID_BUSCADO
                    If lid_buscado > 0 Then
                        STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & lid_buscado
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        Dim STR_PVP As String = STR_SCALAR(STR_SQL, "", "")

                        GRID_LINEAS.Item("id_referencia", Me.GRID_LINEAS.CurrentRow.Index).Value = lid_buscado

                        STR_SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & lid_buscado
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        GRID_LINEAS.Item("Referencia", Me.GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")

                        STR_SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & lid_buscado
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If

                        GRID_LINEAS.Item("Nombre", Me.GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")

                        GRID_LINEAS.Item("cantidad", Me.GRID_LINEAS.CurrentRow.Index).Value = "1"
                        GRID_LINEAS.Item("Pvp", Me.GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_PVP, INT_FORMATOS.MONEDA, 2)
                        CALCULAR_TOTALES()
                    End If
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Filters keys typed in the quantity column (column 4): only digits, Backspace and a minus
    ''' sign are kept. The minus sign is accepted only while the text is empty, so "-2" can be typed
    ''' but "2-" cannot.
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Me.GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            If Not IsNumeric(e.KeyChar) And e.KeyChar <> Chr(Keys.Back) And e.KeyChar <> "-" Then e.KeyChar = ""
            If e.KeyChar = "-" Then
                If CType(sender, TextBox).Text.Length > 0 Then e.KeyChar = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives a new row default values: quantity 1 and a price of "0 €". Rows that already have a
    ''' stored line ID are left alone.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded
        If Me.GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub
        If Me.GRID_LINEAS.Item("ID", Me.GRID_LINEAS.CurrentRow.Index).Value IsNot Nothing Then Exit Sub

        If Me.GRID_LINEAS.Item("cantidad", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Me.GRID_LINEAS.Item("cantidad", Me.GRID_LINEAS.CurrentRow.Index).Value = "1"
        If Me.GRID_LINEAS.Item("Pvp", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Me.GRID_LINEAS.Item("Pvp", Me.GRID_LINEAS.CurrentRow.Index).Value = "0 €"

    End Sub

    ''' <summary>
    ''' Removing rows changes the total. Exceptions raised while recalculating are discarded.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GRID_LINEAS.RowsRemoved
        Try
            CALCULAR_TOTALES()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sums quantity × price over every grid row and shows the result formatted as currency. The
    ''' quantity goes through LNG_FILTRO, so it is a whole number. Example: 2 × 12.5 plus 1 × 5
    ''' gives 30.
    ''' </summary>
    Private Sub CALCULAR_TOTALES()
        Dim Dbl_SubTotal As Double = 0.0
        Dim dbl_gran_Total As Double = 0.0


        For I As Integer = 0 To Me.GRID_LINEAS.Rows.Count - 1

            Dbl_SubTotal = LNG_FILTRO(GRID_LINEAS.Rows(I).Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.Rows(I).Cells(5).Value)

            dbl_gran_Total = dbl_gran_Total + Dbl_SubTotal

        Next

        TXT_PRECIO_VALORADO.Text = STR_FORMATO(dbl_gran_Total.ToString, INT_FORMATOS.MONEDA, 2)
    End Sub

    ''' <summary>
    ''' The appointment is saved before the ticket checks run. A missing client, no lines, or
    ''' answering No therefore still leaves the appointment saved.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                If COMBO_FORMATO(CMB_CLIENTE) = 0 Then
                    MsgBox("DEBE SELECCIONAR UN CLIENTE DEL DESPLEGABLE PARA CREAR EL TICKET", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                ' A count below 2 means the grid holds only the blank new-entry row.
                If Me.GRID_LINEAS.RowCount < 2 Then
                    MsgBox("DEBE INTRODUCIR LINEAS EN LA FACTURA PARA PODER GUARDARLA... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                    Me.GRID_LINEAS.Focus()
                    Exit Sub
                End If

                If MsgBox("¿ESTA SEGURO QUE DESEA CREAR EL TICKET A PARTIR DEL DIETARIO?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

                If GUARDAR_FACTURA() Then

                    MsgBox("TICKET CREADO CORRECTAMENTE A PARTIR DEL DIETARIO", MsgBoxStyle.OkOnly)

                    Dim Factura As New FRM_FACTURAS_DETALLE

                    ' After the ticket is created, its invoice form opens for editing, and this
                    ' form closes once that form returns.
                    Factura.Ficha(1, LID_TICKET)

                    Me.Dispose()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a ticket from the saved appointment. It refuses when a live ticket is already
    ''' linked. Otherwise it inserts the header, one invoice line for each grid line, and a totals
    ''' row, and then stores the ticket ID on the appointment. If a later step fails,
    ''' DESHACER_FACTURA is called with the new ticket ID; a failure of the header insert itself
    ''' returns without calling it.
    ''' </summary>
    Private Function GUARDAR_FACTURA() As Boolean
        Dim STR_SQL As String = ""

        ' Read from the database rather than from the field, so a ticket linked since the form was
        ' loaded is also detected.
        LID_TICKET = LNG_SCALAR("SELECT ID_FACTURA FROM TBL_DIETARIO WHERE ELIMINADO = 0 AND ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        If LID_TICKET > 0 And LNG_SCALAR("SELECT ELIMINADO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET & " AND ID_USUARIO = " & LID_LOGIN, "", "") = 0 And LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then
            MsgBox("YA SE HA CREADO UN TICKET A PARTIR DE LA CITA DEL DIETARIO", MsgBoxStyle.OkOnly)
            Return False
        End If

        LID_TICKET = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")
        ' The next ticket number is taken from the non-deleted tickets and left-padded with zeros
        ' to 8 characters; for example 57 becomes "00000057".
        Dim STR_NUMERO As String = OBTENER_ID("(SELECT * FROM CS_FACTURAS_TICKET WHERE ELIMINADO = 0) AS ACS_FACTURAS_TICKET", "NUMERO").ToString.PadLeft(8, "0")
        STR_SQL = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
        STR_SQL = STR_SQL & SQL_FORMATO(STR_NUMERO, INT_FORMATOS.TEXTO, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(Today.ToShortDateString, INT_FORMATOS.FECHA_CORTA, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(Now.ToShortTimeString, INT_FORMATOS.HORA, 2) & ","
        STR_SQL = STR_SQL & COMBO_FORMATO(CMB_CLIENTE) & ",2,1,0,0)"

        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        Dim dbl_suma As Double = 0.0
        Dim dbl_base_imp As Double = 0.0

        ' Same row range as GUARDAR: the blank last row is left out.
        For I As Integer = 0 To Me.GRID_LINEAS.Rows.Count - 2
            Dim LID_REFERENCIA As Long = LNG_FILTRO(Me.GRID_LINEAS.Item(1, I).Value)
            Dim COD_REFERENCIA As String = STR_FILTRO(Me.GRID_LINEAS.Item(2, I).Value)

            STR_SQL = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If
            Dim LID_IVA As Long = LNG_SCALAR(STR_SQL, "", "")

            STR_SQL = "SELECT ELIMINADO FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If

            ' For a reference that is not deleted, the current code is fetched from
            ' TBL_REFERENCIAS; otherwise the code shown in the grid is used.
            If LNG_SCALAR(STR_SQL, "", "") = 0 Then
                STR_SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                End If

                COD_REFERENCIA = STR_SCALAR(STR_SQL, "", "")
            End If

            STR_SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
            STR_SQL = STR_SQL & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
            STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_TICKET & "," & LID_REFERENCIA & ","
            STR_SQL = STR_SQL & SQL_FORMATO(COD_REFERENCIA, INT_FORMATOS.TEXTO, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(Me.GRID_LINEAS.Item(3, I).Value.ToString, INT_FORMATOS.TEXTO, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(Me.GRID_LINEAS.Item(4, I).Value.ToString, INT_FORMATOS.ENTERO, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(Me.GRID_LINEAS.Item(5, I).Value.ToString, 2, 2) & ","
            STR_SQL = STR_SQL & LID_IVA & ",0, " & LNG_FILTRO(Me.CMB_EMPLEADO.Text) & " ,0)"

            If SQL_QUERY(STR_SQL, "", "") = False Then
                DESHACER_FACTURA(LID_TICKET)
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                Return False
            End If

            ' Line amount is quantity × unit price, with the price including tax.
            Dim DBL_LINEA_SUMA As Double = LNG_FILTRO(Me.GRID_LINEAS.Item(4, I).Value.ToString) * DBL_FILTRO(Me.GRID_LINEAS.Item(5, I).Value.ToString)
            dbl_suma = dbl_suma + DBL_LINEA_SUMA

            ' The tax-free base is taken out of the tax-inclusive amount. Example: an amount of
            ' 121 with a rate of 21 gives 121 × 100 / 121 = 100.
            Dim DBL_LINEA_BASE_IMP As Double = (DBL_LINEA_SUMA * 100) / (DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA) + 100)
            dbl_base_imp = dbl_base_imp + DBL_LINEA_BASE_IMP
        Next

        ' SUMA and TOTAL both hold the tax-inclusive sum, DTO is 0, and IVA is that sum minus the
        ' base. Example: a sum of 121 with a base of 100 gives IVA 21.
        STR_SQL = "INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_TICKET & ","
        STR_SQL = STR_SQL & SQL_FORMATO(dbl_suma.ToString, 2, 2) & ",0,"
        STR_SQL = STR_SQL & SQL_FORMATO(dbl_base_imp.ToString, 2, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO((dbl_suma - dbl_base_imp).ToString, 2, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(dbl_suma.ToString, 2, 2) & ")"

        If SQL_QUERY(STR_SQL, "", "") = False Then
            DESHACER_FACTURA(LID_TICKET)
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' This link is what CARGAR, LBL_TICKET_Click and the duplicate check above read to find
        ' the ticket.
        STR_SQL = "UPDATE TBL_DIETARIO SET ID_FACTURA = " & LID_TICKET & "  WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        If SQL_QUERY(STR_SQL, "", "") = False Then
            DESHACER_FACTURA(LID_TICKET)
            MsgBox("ERROR ARCHIVANDO EL NUMERO DE FACTURA EN LA CITA DEL DIETARIO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Opens the linked ticket. When its form closes, the label is hidden and Button1 re-enabled,
    ''' and both are restored only if the ticket header is still not deleted. Deleting the ticket in
    ''' that form therefore makes ticket creation available again here.
    ''' </summary>
    Private Sub LBL_TICKET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_TICKET.Click
        LID_TICKET = LNG_SCALAR("SELECT ID_FACTURA FROM TBL_DIETARIO WHERE ELIMINADO = 0 AND ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        If LID_TICKET > 0 Then
            FRM_FACTURAS_DETALLE.Ficha(1, LID_TICKET)

            Me.LBL_TICKET.Visible = False
            Me.LBL_TICKET.Tag = ""

            Me.Button1.Enabled = True

            If LNG_SCALAR("SELECT ELIMINADO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET & " AND ID_USUARIO = " & LID_LOGIN, "", "") = 0 Then
                Dim STR_NUMERO As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                Me.LBL_TICKET.Visible = True
                Me.Button1.Enabled = False
                Me.LBL_TICKET.Tag = LID_TICKET
                Me.LBL_TICKET.Text = "Ticket creado: " & STR_NUMERO
            End If
        End If
    End Sub

    ''' <summary>
    ''' Requires a selected client, then lists that client's non-deleted bonos, newest first. Each
    ''' row shows the total visits V, the visits R already booked against it, ID_C = 1 when R has
    ''' reached V, and ID_F = 1 when it is linked to a live invoice. The choice is stored in
    ''' LID_BONO only, and GUARDAR writes it.
    ''' </summary>
    Private Sub CMD_B1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_B1.Click
        If COMBO_FORMATO(CMB_CLIENTE) = 0 Then
            MsgBox("DEBE ESPECIFICAR EL CLIENTE", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Dim STR_SQL As String = ""
        'añadir bono

        STR_SQL = ""
        STR_SQL = " SELECT A.ID, A.ID AS BONO, A.FECHA, B.NOMBRE, A.VISITAS AS V, ISNULL(C.VISITAS, 0) AS R, "
        STR_SQL = STR_SQL & " A.IMPORTE AS Imp, CASE WHEN C.VISITAS >= A.VISITAS THEN 1 ELSE 0 END AS ID_C, "
        STR_SQL = STR_SQL & " CASE WHEN D.ELIMINADO = 0 AND A.ID_FACTURA > 0 THEN 1 ELSE 0 END AS ID_F, A.PENDIENTE AS Pen "
        STR_SQL = STR_SQL & " FROM TBL_CLIENTES_BONOS A "
        STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_BONOS B ON A.BONO = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
        STR_SQL = STR_SQL & " LEFT JOIN (SELECT ID_BONO, ID_USUARIO, COUNT(*) AS VISITAS "
        ' Visits are counted from every non-deleted appointment that has a client and a bono,
        ' grouped by bono and user.
        STR_SQL = STR_SQL & " FROM TBL_DIETARIO WHERE ELIMINADO = 0 AND CLIENTE > 0 AND ID_BONO > 0 GROUP BY ID_BONO, ID_USUARIO) C "
        STR_SQL = STR_SQL & " ON A.ID = C.ID_BONO AND A.ID_USUARIO = C.ID_USUARIO "
        STR_SQL = STR_SQL & " LEFT JOIN TBL_FACTURAS_CABECERAS D ON A.ID_FACTURA = D.ID "
        STR_SQL = STR_SQL & " WHERE A.ELIMINADO = 0 AND A.ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND A.ID_USUARIO = " & LID_LOGIN
        STR_SQL = STR_SQL & " ORDER BY A.FECHA DESC "
        FRM_SELECCION.FICHA(STR_SQL, "SELECCIONE EL BONO DEL CLIENTE")

        If FRM_SELECCION.ID_BUSCADO > 0 Then
            ' Choosing another client after this clears the bono again through
            ' CMB_CLIENTE_SelectedValueChanged.
            LID_BONO = FRM_SELECCION.ID_BUSCADO
            Dim LID_BONO2 As Long = LNG_SCALAR("SELECT BONO FROM TBL_CLIENTES_BONOS WHERE ID = " & LID_BONO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            If LID_BONO2 > 0 Then
                TXT_BONO.Text = "(" & LID_BONO & ") " & STR_SCALAR("SELECT NOMBRE FROM TBL_AUX_BONOS WHERE ID = " & LID_BONO2 & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            End If
        End If


    End Sub
End Class
