''' <summary>
''' Edits one client's bono: it loads the record, lists its visits and collections, keeps the paid
''' and pending amounts up to date, saves it, creates a ticket from it and deletes it along with its
''' linked rows. Callers open it through Ficha, where action 1 loads an existing bono and action 2
''' starts a new one. INT_ACCION and LID_LOCAL are shared by every handler. GUARDAR switches
''' INT_ACCION to 1 after the first save, so the buttons that save before opening a child form
''' (collection, session, agenda) update the same row instead of inserting more. The combo must be
''' filled before a record is loaded, and BLN_COMBOS keeps the combo's change handler quiet until
''' then.
''' </summary>
Public Class FRM_CLIENTES_BONOS
    ''' <summary>
    ''' 1 means an existing bono is being edited and 2 means a new one; GUARDAR sets it to 1 after
    ''' any successful save.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' ID of the bono row. Visit, collection, ticket and delete queries all filter by it; it stays
    ''' 0 for a new bono until GUARDAR stores it.
    ''' </summary>
    Dim LID_LOCAL As Long = 0
    ''' <summary>
    ''' Set by GUARDAR_FACTURA to the new ticket header ID and read by CMD_CREAR_TICKET_Click to
    ''' open that ticket; CARGAR declares its own local of the same name, so loading does not change
    ''' this field.
    ''' </summary>
    Dim LID_TICKET As Long = 0
    Dim LID_CLIENTE As Long = 0
    ''' <summary>
    ''' Stays False until CARGAR_COMBOS has run once, so selection changes raised while the combo is
    ''' first bound do not overwrite the text fields with catalog values.
    ''' </summary>
    Dim BLN_COMBOS As Boolean = False
    ''' <summary>
    ''' Raised by CARGAR when loading throws, so that Ficha returns without showing the dialog.
    ''' </summary>
    Dim BLN_ERROR_CARGA As Boolean = False
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Runs while ShowDialog is opening the form, so Ficha has already loaded the data; the checks
    ''' here only decide whether the form stays open and which buttons can change data.
    ''' </summary>
    Private Sub FRM_CLIENTES_BONOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)
        If Not BLN_SEG(INT_BLNSEG.CLIENTES) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
            CMD_CREAR_TICKET.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            CMD_AÑADIR.Enabled = False
            CMD_CREAR_TICKET.Enabled = False
        End If
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Entry point: it stores the action, client and bono ID, fills the combo, clears the fields,
    ''' loads the record for action 1 and then shows the form modally, so the call returns only
    ''' after the form is closed. For action 2, LID is normally 0.
    ''' </summary>
    Sub Ficha(ByVal sACCION As Integer, ByVal ID_CLIENTE As Long, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_CLIENTE = ID_CLIENTE
        LID_LOCAL = LID
        BLN_ERROR_CARGA = False
        ' Must come before CARGAR, because CARGAR selects the bono by SelectedValue and needs the
        ' combo's items to be present.
        CARGAR_COMBOS()
        LIMPIAR()
        Select Case sACCION
            Case 1
                CARGAR(LID)
            Case 2
                DTP_FECHA.Focus()
        End Select
        If BLN_ERROR_CARGA Then Exit Sub
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' For a new bono only catalog entries with ELIMINADO = 0 are offered; when editing, deleted
    ''' entries are kept so an older record that points to one can still show it.
    ''' </summary>
    Private Sub CARGAR_COMBOS()
        Dim STR_SQL As String = ""
        STR_SQL = "SELECT * FROM TBL_AUX_BONOS WHERE ID_USUARIO = " & LID_LOGIN
        If INT_ACCION = 2 Then STR_SQL = STR_SQL & " AND ELIMINADO = 0 "
        STR_SQL = STR_SQL & " ORDER BY NOMBRE"
        LLENAR_COMBO(Me.CMB_BONO, STR_SQL, "NOMBRE", "ID")
        BLN_COMBOS = True
    End Sub
    ''' <summary>
    ''' Resets every field to a new-bono state; amounts show "0,00 " followed by SIMBOLO, and the
    ''' ticket label is hidden until a valid ticket is found.
    ''' </summary>
    Private Sub LIMPIAR()
        DTP_FECHA.Value = Today
        CMB_BONO.Text = ""
        TXT_OBSERVACIONES.Text = ""
        GRID_VISITAS.Rows.Clear()
        TXT_VISITAS.Text = ""
        TXT_PENDIENTES.Text = ""
        CHK_COMPLETADO.Checked = False
        LBL_TICKET.Visible = False
        TXT_IMPORTE.Text = "0,00 " & SIMBOLO
        TXT_PAGADO.Text = "0,00 " & SIMBOLO
        TXT_PENDIENTE.Text = "0,00 " & SIMBOLO
        CheckBox1.Checked = False
    End Sub
    ''' <summary>
    ''' Reads the bono row filtered by ID and user into the controls. If no row matches, the fields
    ''' keep the values LIMPIAR set. Any exception sets BLN_ERROR_CARGA.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        Dim STR_SQL As String = ""
        Dim LID_TICKET As Long = 0
        STR_SQL = "SELECT * FROM TBL_CLIENTES_BONOS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        Try
            Dim WS As New SoldaVioWs.Services
            Dim DTB_DATOS As DataTable
            Dim DTR_DATOS As DataTableReader
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            DTB_DATOS = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            DTR_DATOS = DTB_DATOS.CreateDataReader()
            Do While DTR_DATOS.Read
                If Not (DTR_DATOS("FECHA") Is DBNull.Value) Then DTP_FECHA.Text = STR_FORMATO(DTR_DATOS("FECHA").ToString(), 1, 2)
                ' Setting SelectedValue fires CMB_BONO_SelectedValueChanged, which fills
                ' observations, visits and amount from the catalog, so the record's own values
                ' must be written after this line to take precedence.
                CMB_BONO.SelectedValue = LNG_FILTRO(DTR_DATOS("BONO").ToString().Trim)
                TXT_OBSERVACIONES.Text = STR_FORMATO(DTR_DATOS("OBSERVACIONES").ToString(), 6, 2)
                TXT_VISITAS.Text = STR_FORMATO(DTR_DATOS("VISITAS").ToString(), 7, 2)
                TXT_IMPORTE.Text = STR_FORMATO(DTR_DATOS("IMPORTE").ToString(), 2, 2)
                TXT_PAGADO.Text = STR_FORMATO(DTR_DATOS("PAGADO").ToString(), 3, 2)
                TXT_PENDIENTE.Text = STR_FORMATO(DTR_DATOS("PENDIENTE").ToString(), 3, 2)
                CheckBox1.Checked = CBool(DTR_DATOS("COMPLETADO").ToString().Trim)
                LID_TICKET = LNG_FILTRO(DTR_DATOS("ID_FACTURA").ToString())
            Loop
            ' The link is shown only when the bono has a ticket ID, that header has ELIMINADO = 0
            ' and the count confirms the header row exists; the label's Tag carries the ID for
            ' LBL_TICKET_Click.
            If LID_TICKET > 0 And LNG_SCALAR("SELECT ELIMINADO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET & " AND ID_USUARIO = " & LID_LOGIN, "", "") = 0 And LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then
                Dim STR_NUMERO As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                LBL_TICKET.Visible = True : LBL_TICKET.Tag = LID_TICKET
                LBL_TICKET.Text = "Ticket creado: " & STR_NUMERO
            End If
            ' Runs after the fields are filled because CARGAR_VISITAS reads TXT_VISITAS to work
            ' out pending visits and LLENAR_GRID_COBROS recalculates against TXT_IMPORTE;
            ' CARGAR_VISITAS filters by LID_LOCAL, which Ficha has already set to LID.
            CARGAR_VISITAS(LID)
            LLENAR_GRID_COBROS(LID)
            DTR_DATOS.Close()
            WS.Dispose() : WS = Nothing
        Catch EX As Exception
            MsgBox("ERROR CARGANDO EL BONO: " & EX.Message, MsgBoxStyle.Exclamation)
            BLN_ERROR_CARGA = True
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Builds one date-ordered list from two sources: session rows of TBL_CLIENTES_BONOS_VISITAS
    ''' (ID_TIPO 1) and agenda rows of TBL_DIETARIO (ID_TIPO 2), skipping deleted rows. Each grid
    ''' row gets a running number; the ID and type columns are what GRID_VISITAS_DoubleClick uses to
    ''' open the right form.
    ''' </summary>
    Private Sub CARGAR_VISITAS(ByVal LID As Long)
        Dim STR_SQL As String = ""
        Dim LNG_COUNT As Integer = 0
        Try
            STR_SQL = " SELECT * FROM ( "
            STR_SQL = STR_SQL & " SELECT ID, FECHA, OBSERVACIONES, 1 AS ID_TIPO FROM TBL_CLIENTES_BONOS_VISITAS "
            STR_SQL = STR_SQL & " WHERE ELIMINADO = 0 AND ID_BONO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            STR_SQL = STR_SQL & " UNION ALL SELECT ID, FECHA, DESCRIPCION, 2 FROM TBL_DIETARIO "
            STR_SQL = STR_SQL & " WHERE ELIMINADO = 0 AND ID_BONO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            STR_SQL = STR_SQL & ") AS A ORDER BY FECHA "
            GRID_VISITAS.Rows.Clear()
            Dim WS As New SoldaVioWs.Services
            Dim DTB_DATOS As DataTable
            Dim DTR_DATOS As DataTableReader
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            DTB_DATOS = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            DTR_DATOS = DTB_DATOS.CreateDataReader()
            Do While DTR_DATOS.Read
                LNG_COUNT = LNG_COUNT + 1
                GRID_VISITAS.Rows.Add(LNG_FILTRO(DTR_DATOS("ID").ToString()), STR_FORMATO(DTR_DATOS("FECHA").ToString(), 1, 2), LNG_COUNT, DTR_DATOS("OBSERVACIONES").ToString(), DTR_DATOS("ID_TIPO").ToString())
            Loop
            DTR_DATOS.Close()
            WS.Dispose() : WS = Nothing
        Catch EX As Exception
            MsgBox("ERROR CARGANDO LAS VISITAS DEL BONO: " & EX.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' Pending visits are the contracted count minus the listed rows. For example, VISITAS 10
        ' with 7 rows gives 3 and leaves CHK_COMPLETADO unchecked, while 10 or more rows checks
        ' it. A query error returns earlier and leaves these untouched.
        TXT_PENDIENTES.Text = LNG_FILTRO(TXT_VISITAS.Text) - GRID_VISITAS.Rows.Count
        If GRID_VISITAS.Rows.Count >= LNG_FILTRO(TXT_VISITAS.Text) Then
            CHK_COMPLETADO.Checked = True
        Else
            CHK_COMPLETADO.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' When the user picks a catalog bono with an ID above 0, its observations, visit count and
    ''' price are copied into the form and paid and pending are recomputed against the new price.
    ''' </summary>
    Private Sub CMB_BONO_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_BONO.SelectedValueChanged
        If Not BLN_COMBOS Then Exit Sub
        Dim LID As Long = CLng(COMBO_FORMATO(CMB_BONO))
        If LID > 0 Then
            TXT_OBSERVACIONES.Text = STR_SCALAR("SELECT OBSERVACIONES FROM TBL_AUX_BONOS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            TXT_VISITAS.Text = STR_SCALAR("SELECT VISITAS FROM TBL_AUX_BONOS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            TXT_IMPORTE.Text = STR_FORMATO(STR_SCALAR("SELECT IMPORTE FROM TBL_AUX_BONOS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""), 3, 2)
            CALCULAR_PENDIENTE()
        End If
    End Sub
    ''' <summary>
    ''' Checks in order that a bono is selected, the amount is present and non-zero, visits are
    ''' present, and paid does not exceed the amount; the first failure shows a message, focuses the
    ''' field and returns False. With BLN_DETECTAR, a fully paid bono without a usable ticket leads
    ''' to an offer to create one. The function still returns True if the user declines or creation
    ''' fails.
    ''' </summary>
    Private Function VALIDAR_CONTROLES(Optional ByVal BLN_DETECTAR As Boolean = True) As Boolean
        If COMBO_FORMATO(Me.CMB_BONO) = 0 Then MsgBox("DEBE SELECCIONAR EL BONO ANTES DE CONTINUAR") : CMB_BONO.Focus() : Return False
        If TXT_IMPORTE.Text = "" Then MsgBox("EL CAMPO IMPORTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS") : TXT_IMPORTE.Focus() : Return False
        If TXT_IMPORTE.Text = 0 Then MsgBox("EL CAMPO IMPORTE NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS") : TXT_IMPORTE.Focus() : Return False
        If TXT_VISITAS.Text = "" Then MsgBox("EL CAMPO VISITAS NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS") : TXT_VISITAS.Focus() : Return False
        ' Refreshes TXT_PAGADO and CheckBox1 from the stored collections, so the next comparison
        ' and the fully-paid check use current totals.
        CALCULAR_PENDIENTE()
        If CDbl(TXT_PAGADO.Text) > CDbl(TXT_IMPORTE.Text) Then MsgBox("EL CAMPO PAGADO NO PUEDE SER SUPERIOR A LA DEUDA TOTAL ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS") : TXT_PAGADO.Focus() : Return False
        If BLN_DETECTAR Then
            ' CheckBox1 is the fully-paid flag that CALCULAR_PENDIENTE sets when paid reaches the
            ' amount.
            If CheckBox1.Checked And TXT_IMPORTE.Text > 0 Then
                Dim LID_FACTURA As Long = LNG_SCALAR("SELECT ID_FACTURA FROM TBL_CLIENTES_BONOS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                If LID_FACTURA = 0 Or LNG_SCALAR("SELECT ELIMINADO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "") = -1 Or LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "") = 0 Then
                    If MsgBox("SE HA DETECTADO QUE SE HA COMPLETADO DE COBRAR EL BONO PERO NO ESTA EL TICKET CREADO. ¿DESEA CREAR EL TICKET A PARTIR DEL BONO?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        If GUARDAR_FACTURA() Then
                            MsgBox("TICKET CREADO CORRECTAMENTE A PARTIR DEL BONO")
                            ' After GUARDAR_FACTURA has linked the ticket, its ID and number are
                            ' read back from the database to show the label.
                            LID_FACTURA = LNG_SCALAR("SELECT ID_FACTURA FROM TBL_CLIENTES_BONOS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                            Dim STR_NUMERO As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                            LBL_TICKET.Visible = True : LBL_TICKET.Tag = LID_FACTURA
                            LBL_TICKET.Text = "Ticket creado: " & STR_NUMERO
                        End If
                    End If
                End If
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Inserts the bono for action 2 or updates all editable columns for action 1, always scoped to
    ''' the logged-in user. Since the INSERT lists no ID column, a new row's ID is read back
    ''' afterwards as the highest ID for this client and user, and that value replaces the one taken
    ''' on the next line.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""
        Select Case INT_ACCION
            Case 2
                LID_LOCAL = OBTENER_ID("TBL_CLIENTES_BONOS", "ID")
                STR_SQL = "INSERT INTO TBL_CLIENTES_BONOS (ID_USUARIO, ID_CLIENTE, FECHA, BONO, OBSERVACIONES, VISITAS, IMPORTE, "
                STR_SQL = STR_SQL & " PAGADO, PENDIENTE, COMPLETADO, ELIMINADO) VALUES (" & LID_LOGIN & "," & LID_CLIENTE & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL = STR_SQL & COMBO_FORMATO(Me.CMB_BONO) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_VISITAS.Text, 7, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_PAGADO.Text, 2, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_PENDIENTE.Text, 2, 2) & ","
                STR_SQL = STR_SQL & BOOL_FORMATO(CheckBox1.Checked) & ", 0)"
            Case 1
                STR_SQL = "UPDATE TBL_CLIENTES_BONOS"
                STR_SQL = STR_SQL & " SET FECHA = " & SQL_FORMATO(Me.DTP_FECHA.Text, 1, 2) & ","
                STR_SQL = STR_SQL & " BONO = " & COMBO_FORMATO(Me.CMB_BONO) & ","
                STR_SQL = STR_SQL & " OBSERVACIONES = " & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " VISITAS = " & SQL_FORMATO(TXT_VISITAS.Text, 7, 2) & ","
                STR_SQL = STR_SQL & " IMPORTE = " & SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","
                STR_SQL = STR_SQL & " PAGADO = " & SQL_FORMATO(TXT_PAGADO.Text, 2, 2) & ","
                STR_SQL = STR_SQL & " PENDIENTE = " & SQL_FORMATO(TXT_PENDIENTE.Text, 2, 2) & ","
                STR_SQL = STR_SQL & " COMPLETADO = " & BOOL_FORMATO(CheckBox1.Checked)
                STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End Select
        If Not SQL_QUERY(STR_SQL, "", "") Then MsgBox("ERROR ACTUALIZANDO EL BONO", MsgBoxStyle.Exclamation) : Return False
        If INT_ACCION = 2 Then LID_LOCAL = LNG_SCALAR("SELECT MAX(ID) FROM TBL_CLIENTES_BONOS WHERE ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        ' From here on the form is in edit mode, so a later save updates this row instead of
        ' inserting a duplicate.
        INT_ACCION = 1
        Return True
    End Function
    ''' <summary>
    ''' Validation may also offer ticket creation; the form closes only if the save succeeds.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If Not VALIDAR_CONTROLES() Then Exit Sub
        If GUARDAR() Then Me.Dispose()
    End Sub
    ''' <summary>
    ''' A bono that was never saved is just closed. For a saved one, only a Yes answer proceeds (No
    ''' and Cancel do nothing). It then marks the bono deleted, marks its collections deleted, marks
    ''' its active linked ticket header deleted, marks its session visits deleted and removes its
    ''' active agenda entries. Each step stops at its first failure, and the steps already applied
    ''' stay applied.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_SQL As String = ""
        Select Case INT_ACCION
            Case 2
                Me.Dispose()
            Case 1
                If MsgBox("SE VA A ELIMINAR EL BONO. ESTO ANULARA TAMBIEN LOS COBROS RECIBIDOS DEL BONO, EL TICKET ASOCIADO Y LAS CITAS ASOCIADAS. ¿ESTA COMPLETAMENTE SEGURO DE CONTINUAR?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    STR_SQL = "UPDATE TBL_CLIENTES_BONOS SET ELIMINADO = 1 " & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If Not SQL_QUERY(STR_SQL, "", "") Then MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation) : Exit Sub
                    STR_SQL = "UPDATE TBL_GASTOS SET ELIMINADO = 1 WHERE BONO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If Not SQL_QUERY(STR_SQL, "", "") Then MsgBox("ERROR BORRANDO LOS MOVIMIENTOS ASOCIADOS A LA DEUDA", MsgBoxStyle.Exclamation) : Exit Sub
                    ' The bono row is still readable here because the earlier update changed only
                    ' ELIMINADO, so its ticket link is intact.
                    Dim LID_FACTURA As Long = LNG_SCALAR("SELECT ID_FACTURA FROM TBL_CLIENTES_BONOS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    If LID_FACTURA > 0 And LNG_SCALAR("SELECT ELIMINADO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "") = 0 And LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then
                        STR_SQL = "UPDATE TBL_FACTURAS_CABECERAS SET ELIMINADO = 1 " & " WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN
                        If Not SQL_QUERY(STR_SQL, "", "") Then MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation) : Exit Sub
                    End If
                    STR_SQL = "UPDATE TBL_CLIENTES_BONOS_VISITAS SET ELIMINADO = 1 WHERE ID_BONO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If Not SQL_QUERY(STR_SQL, "", "") Then MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation) : Exit Sub
                    STR_SQL = "DELETE FROM TBL_DIETARIO WHERE ELIMINADO = 0 AND ID_BONO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If Not SQL_QUERY(STR_SQL, "", "") Then MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation) : Exit Sub
                    Me.Dispose()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Keeps the amount field numeric with a comma decimal separator: a typed "." becomes a comma,
    ''' so "12" then "." gives "12,". Only digits, backspace, comma and Ctrl+C are let through. A
    ''' comma is dropped when the box is empty or already holds one.
    ''' </summary>
    Private Sub TXT_IMPORTE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_IMPORTE.KeyPress
        If e.KeyChar = "." Then e.KeyChar = Chr(44)
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(44) And e.KeyChar <> Chr(3) Then e.KeyChar = ""
        If e.KeyChar = Chr(44) Then
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
            If InStr(CType(sender, TextBox).Text, CStr(e.KeyChar)) > 0 Then e.KeyChar = ""
        End If
    End Sub
    ''' <summary>
    ''' Visit counts are whole numbers, so only digits, backspace and Ctrl+C are allowed.
    ''' </summary>
    Private Sub TXT_VISITAS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_VISITAS.KeyPress
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(3) Then e.KeyChar = ""
    End Sub
    ''' <summary>
    ''' Validation runs with detection off so the user is not offered the same ticket twice. Saving
    ''' first gives the bono an ID and stores current values before GUARDAR_FACTURA reads them by
    ''' LID_LOCAL.
    ''' </summary>
    Private Sub CMD_CREAR_TICKET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CREAR_TICKET.Click
        If MsgBox("¿ESTA SEGURO QUE DESEA CREAR EL TICKET A PARTIR DEL BONO?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        If Not VALIDAR_CONTROLES(False) Then Exit Sub
        If Not GUARDAR() Then Exit Sub
        If GUARDAR_FACTURA() Then
            MsgBox("TICKET CREADO CORRECTAMENTE A PARTIR DEL BONO")
            ' LID_TICKET now holds the header ID that GUARDAR_FACTURA read back, so the new ticket
            ' can be opened for editing.
            If LID_TICKET > 0 Then
                Dim FACT As New FRM_FACTURAS_DETALLE
                FACT.Ficha(1, LID_TICKET)
            End If
            Me.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Creates a ticket from the bono in this order: header, one priced line with the bono's name
    ''' and amount, zero-priced lines for references used in its sessions, totals, then the link
    ''' back to the bono. A failure after the header calls DESHACER_FACTURA with the header ID. It
    ''' refuses when the bono already has a valid ticket.
    ''' </summary>
    Private Function GUARDAR_FACTURA() As Boolean
        Dim STR_SQL As String = ""
        ' An answer that yields 0 or exceeds LID_NUMERO_EMPLEADOS is rejected before anything is
        ' written.
        Dim LID_EMPLEADO As Long = LNG_FILTRO(InputBox("SELECCIONE EL EMPLEADO AL QUE QUIERE ASIGNAR EL BONO (1-9)"))
        If LID_EMPLEADO = 0 Or LID_EMPLEADO > LID_NUMERO_EMPLEADOS Then
            MsgBox("EL EMPLEADO SELECCIONADO ES INCORRECTO")
            Return False
        End If
        LID_TICKET = LNG_SCALAR("SELECT ID_FACTURA FROM TBL_CLIENTES_BONOS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        If LID_TICKET > 0 And LNG_SCALAR("SELECT ELIMINADO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET & " AND ID_USUARIO = " & LID_LOGIN, "", "") = 0 And LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then
            MsgBox("YA SE HA CREADO UN TICKET A PARTIR DEL BONO")
            Return False
        End If
        ' This value is replaced after the header insert, which omits the ID column. The ticket
        ' number is the value OBTENER_ID gives for NUMERO over non-deleted rows of
        ' CS_FACTURAS_TICKET, left-padded with "0" to eight characters, so 57 becomes "00000057".
        LID_TICKET = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")
        Dim LNG_NUMERO_NUEVO As String = OBTENER_ID("(SELECT * FROM CS_FACTURAS_TICKET WHERE ELIMINADO = 0) AS A", "NUMERO").ToString.PadLeft(8, Chr(48))
        Dim INT_FPAGO As Long = 1
        Dim DBL_IVA, DBL_COSTE, DBL_BASE, DBL_IMP_IVA As Double
        ' Later payment methods overwrite earlier ones, so the highest of 1 to 3 that has a
        ' positive collection for this bono wins; with collections under methods 1 and 3 the
        ' header gets 3, and with none it keeps 1.
        For LNG_FPAGO As Integer = 1 To 3
            STR_SQL = "SELECT COUNT(*) FROM TBL_GASTOS WHERE IMPORTE > 0 AND FPAGO = " & LNG_FPAGO & " AND BONO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            If LNG_SCALAR(STR_SQL, "", "") > 0 Then INT_FPAGO = LNG_FPAGO
        Next
        STR_SQL = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
        STR_SQL = STR_SQL & SQL_FORMATO(LNG_NUMERO_NUEVO, 6, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(Now.ToShortTimeString, 5, 2) & ","
        STR_SQL = STR_SQL & LID_CLIENTE & ",2," & INT_FPAGO & ",-1,0)"
        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("Error ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' Identifies the header just inserted by its number, client and user, taking the highest
        ' ID if several match.
        LID_TICKET = LNG_SCALAR("SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS WHERE NUMERO = " & SQL_FORMATO(LNG_NUMERO_NUEVO, 6, 2) & " AND CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        DBL_IVA = DBL_SCALAR("Select VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA_DEFECTO & " AND ID_USUARIO = " & LID_LOGIN)
        STR_SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, DESCRIPCION, CANTIDAD, IVA, PRECIO, EMPLEADO) VALUES ("
        STR_SQL = STR_SQL & LID_LOGIN & "," & LID_TICKET & "," & SQL_FORMATO(CMB_BONO.Text, 6, 2) & ",1," & LID_IVA_DEFECTO & ","
        STR_SQL = STR_SQL & SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & "," & LID_EMPLEADO & ") "
        If Not SQL_QUERY(STR_SQL, "", "") Then
            DESHACER_FACTURA(LID_TICKET)
            MsgBox("Error ARCHIVANDO LOS DATOS DE LAS LINEAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' Copies the references recorded against this bono's session visits as lines priced 0 and
        ' assigned to employee 1, so the ticket total comes only from the bono line above.
        STR_SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, IVA, PRECIO, EMPLEADO) "
        STR_SQL = STR_SQL & " Select ID_USUARIO, " & LID_TICKET & ", ID_REFERENCIA, CODIGO, DESCRIPCION, CANTIDAD, " & LID_IVA_DEFECTO & ", 0, 1 FROM TBL_REFERENCIAS_SESIONES "
        STR_SQL = STR_SQL & " WHERE ID_VISITA In (Select ID FROM TBL_CLIENTES_BONOS_VISITAS WHERE ID_BONO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & ")"
        If Not SQL_QUERY(STR_SQL, "", "") Then
            DESHACER_FACTURA(LID_TICKET)
            MsgBox("Error ARCHIVANDO LOS DATOS DE LAS LINEAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' The amount is taken as VAT-inclusive: with 121 and a default VAT of 21, the base is 121
        ' / 1.21 = 100 and the VAT is 21. The total equals the amount and the discount is 0.
        DBL_COSTE = TXT_IMPORTE.Text
        DBL_BASE = DBL_COSTE / (1 + (DBL_IVA / 100))
        DBL_IMP_IVA = DBL_COSTE - DBL_BASE
        STR_SQL = "INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_TICKET & ","
        STR_SQL = STR_SQL & SQL_FORMATO(DBL_COSTE.ToString(), 2, 2) & ",0,"
        STR_SQL = STR_SQL & SQL_FORMATO(DBL_BASE.ToString(), 2, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(DBL_IMP_IVA.ToString(), 2, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(DBL_COSTE.ToString(), 2, 2) & ")"
        If Not SQL_QUERY(STR_SQL, "", "") Then
            DESHACER_FACTURA(LID_TICKET)
            MsgBox("Error ARCHIVANDO LOS DATOS DE LOS TOTALES DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' This ID_FACTURA link is what CARGAR, VALIDAR_CONTROLES, the delete handler and the next
        ' GUARDAR_FACTURA call check for an existing ticket.
        STR_SQL = "UPDATE TBL_CLIENTES_BONOS Set ID_FACTURA = " & LID_TICKET & " " & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        If Not SQL_QUERY(STR_SQL, "", "") Then
            DESHACER_FACTURA(LID_TICKET)
            MsgBox("Error ARCHIVANDO EL NUMERO DE FACTURA EN EL BONO ...", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Takes the ID from OBTENER_ID before opening the catalog form in new mode, then refills the
    ''' combo and selects that ID, so the entry created there is selected when it received that ID.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim LNG_AUX As Long = OBTENER_ID("TBL_AUX_BONOS", "ID")
        FRM_AUX_BONOS.Ficha(2, 0)
        CARGAR_COMBOS()
        CMB_BONO.SelectedValue = LNG_AUX
    End Sub
    ''' <summary>
    ''' Opens the linked ticket, then hides the label and shows it again only if the ticket still
    ''' exists and is not deleted, so a ticket deleted in the detail form disappears from here.
    ''' </summary>
    Private Sub LBL_TICKET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_TICKET.Click
        Dim LID_FACTURA As Long = LNG_FILTRO(CStr(LBL_TICKET.Tag))
        If LID_FACTURA > 0 Then
            FRM_FACTURAS_DETALLE.Ficha(1, LID_FACTURA)
            LBL_TICKET.Visible = False : LBL_TICKET.Tag = ""
            If LID_FACTURA > 0 And LNG_SCALAR("SELECT ELIMINADO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "") = 0 And LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then
                Dim STR_NUMERO As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                LBL_TICKET.Visible = True : LBL_TICKET.Tag = LID_FACTURA
                LBL_TICKET.Text = "TICKET CREADO: " & STR_NUMERO
            End If
        End If
    End Sub
    ''' <summary>
    ''' Paid is the sum of this bono's non-deleted collections, with TIPO 1 counted as positive and
    ''' any other TIPO as negative, rounded to 2 decimals. A new bono (action 2) counts as 0 paid.
    ''' Pending is amount minus paid, and CheckBox1 is checked once paid reaches the amount. For
    ''' example, amount 300 with a TIPO 1 collection of 200 and another of 50 gives paid 150,
    ''' pending 150, unchecked.
    ''' </summary>
    Private Sub CALCULAR_PENDIENTE()
        Dim STR_SQL As String = ""
        Dim DBL_COBRO As Double = 0
        Dim DBL_PAGADO As Double = 0
        Dim DBL_PENDIENTE As Double = 0
        STR_SQL = "SELECT ROUND(SUM(CASE WHEN TIPO=1 THEN IMPORTE ELSE IMPORTE * -1 END),2) AS TOTAL "
        STR_SQL = STR_SQL & " FROM TBL_GASTOS A"
        STR_SQL = STR_SQL & " WHERE A.ELIMINADO = 0 AND BONO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        If INT_ACCION <> 2 Then DBL_PAGADO = DBL_SCALAR(STR_SQL)
        DBL_COBRO = DBL_FILTRO(TXT_IMPORTE.Text)
        DBL_PENDIENTE = DBL_COBRO - DBL_PAGADO
        If DBL_PAGADO >= DBL_COBRO Then CheckBox1.Checked = True Else CheckBox1.Checked = False
        TXT_PAGADO.Text = STR_FORMATO(DBL_PAGADO.ToString(), 3, 2)
        TXT_PENDIENTE.Text = STR_FORMATO(DBL_PENDIENTE.ToString(), 3, 2)
    End Sub
    ''' <summary>
    ''' Keeps pending and the fully-paid flag in step with a hand-edited amount.
    ''' </summary>
    Private Sub TXT_IMPORTE_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_IMPORTE.Leave
        CALCULAR_PENDIENTE()
    End Sub
    ''' <summary>
    ''' Lists this bono's non-deleted collections with the same signed amounts CALCULAR_PENDIENTE
    ''' adds up; the left join keeps rows whose payment method has no match. The totals are then
    ''' recomputed.
    ''' </summary>
    Private Sub LLENAR_GRID_COBROS(ByVal LID As Long)
        Dim STR_SQL As String = ""
        STR_SQL = "SELECT A.ID, A.FECHA, A.DESCRIPCION, CASE WHEN TIPO=1 THEN IMPORTE ELSE IMPORTE * -1 END AS TOTAL, B.FPAGO "
        STR_SQL = STR_SQL & " FROM TBL_GASTOS A "
        STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_FPAGO B ON A.FPAGO = B.ID"
        STR_SQL = STR_SQL & " WHERE A.ELIMINADO = 0 AND BONO = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        STR_SQL = STR_SQL & " ORDER BY A.FECHA"
        LLENAR_GRID(Me.GRID_COBROS, STR_SQL, True, "", "")
        CALCULAR_PENDIENTE()
    End Sub
    ''' <summary>
    ''' Validating and saving first gives a new bono an ID to attach the collection to. After the
    ''' collection form closes, the grid is refreshed and a second validate-and-save stores the new
    ''' paid and pending values; this can also offer a ticket if the bono is now fully paid.
    ''' </summary>
    Private Sub CMD_RECIBO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_RECIBO.Click
        If Not VALIDAR_CONTROLES() Then Exit Sub
        If Not GUARDAR() Then Exit Sub
        FRM_GASTOS_DETALLE.Ficha(2, 0, LID_LOCAL, False)
        LLENAR_GRID_COBROS(LID_LOCAL)
        If VALIDAR_CONTROLES() Then GUARDAR()
    End Sub
    ''' <summary>
    ''' Opens the selected collection for editing and refreshes the list and totals afterwards; any
    ''' exception, such as having no current row, ends the handler without a message.
    ''' </summary>
    Private Sub GRID_COBROS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_COBROS.DoubleClick
        Try
            If GRID_COBROS.Rows.Count < 1 Then Exit Sub
            Dim LID As Long = CLng(Me.GRID_COBROS.CurrentRow.Cells.Item("ID").Value)
            FRM_GASTOS_DETALLE.Ficha(1, LID, 0, False)
            LLENAR_GRID_COBROS(LID_LOCAL)
            CALCULAR_PENDIENTE()
        Catch EX As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The ID_TIPO column decides the form: 1 opens the session record, 2 opens the agenda entry.
    ''' The list is reloaded afterwards so edits and deletions show; any exception ends the handler
    ''' silently.
    ''' </summary>
    Private Sub GRID_VISITAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_VISITAS.DoubleClick
        Try
            If GRID_VISITAS.Rows.Count < 1 Then Exit Sub
            Dim LID_VISITA As Long = LNG_FILTRO(CStr(Me.GRID_VISITAS.CurrentRow.Cells.Item("ID").Value))
            Dim LID_TIPO As Long = LNG_FILTRO(CStr(Me.GRID_VISITAS.CurrentRow.Cells.Item("ID_TIPO").Value))
            'DATOS DE LA CITA:
            Select Case LID_TIPO
                Case 1
                    FRM_CLIENTES_SESIONES.Ficha(1, LID_LOCAL, LID_VISITA)
                Case 2
                    FRM_DIETARIO_DETALLE.Ficha(1, LID_VISITA, Nothing, "10:00", 1, 0, 0, True)
            End Select
            CARGAR_VISITAS(LID_LOCAL)
        Catch EX As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Saves first so the new session can be attached to LID_LOCAL, then reloads the visit list and
    ''' pending count.
    ''' </summary>
    Private Sub CMD_AÑADIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AÑADIR.Click
        If Not VALIDAR_CONTROLES() Then Exit Sub
        If Not GUARDAR() Then Exit Sub
        FRM_CLIENTES_SESIONES.Ficha(2, LID_LOCAL, 0)
        CARGAR_VISITAS(LID_LOCAL)
    End Sub
    ''' <summary>
    ''' Saves first so agenda entries can be tied to this client and LID_LOCAL. The agenda opens on
    ''' today's date, and the visit list is reloaded when it closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not VALIDAR_CONTROLES() Then Exit Sub
        If Not GUARDAR() Then Exit Sub
        Dim FRM_ITEMS As New FRM_DIETARIO
        FRM_ITEMS.Ficha(Today, "", True, LID_CLIENTE, LID_LOCAL)
        CARGAR_VISITAS(LID_LOCAL)
    End Sub
End Class
