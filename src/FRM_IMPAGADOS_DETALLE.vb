Imports ZALVORIO.SoldaVioWs
Public Class FRM_IMPAGADOS_DETALLE

    '//
    '//--------------------------------------------------------------
    '//                              CUERPO    
    '//--------------------------------------------------------------    
    '//
    '//INTERCEPTAR MOVIMIENTOS
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Each branch below builds its own query, so this starts empty and is only filled when
        ' PageUp or PageDown is handled.
        Dim STR_SQL As String = ""
        ' Record navigation applies only while an existing debt is open; in add mode, or before
        ' LID_LOCAL is set, every key goes to the normal handling.
        If INT_ACCION <> MOD_VARIABLES.INT_ACCIONES.MODIFICAR Or LID_LOCAL = 0 Then Return MyBase.ProcessCmdKey(msg, keyData)

        ' The key is read from the message's WParam rather than from keyData, so the match is on
        ' the bare key code as Windows sent it.
        Select Case msg.WParam.ToInt32()
            Case Keys.PageUp
                'PAGE UP - ANTERIOR
                'IR AL REGISTRO ANTERIOR
                STR_SQL = "SELECT TOP 1 ID FROM TBL_DEUDAS WHERE ID < " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND ELIMINADO = 0 ORDER BY ID DESC"
                Dim LID_REGISTRO As Long = LNG_SCALAR(STR_SQL, "", "")

                ' The lines grid is reloaded before the header because CARGAR_LINEAS disables the
                ' buttons and CARGAR re-enables them. A result of 0, or one not below the current
                ' ID, leaves the form on the same record.
                If LID_REGISTRO < LID_LOCAL And LID_REGISTRO > 0 Then LID_LOCAL = LID_REGISTRO : CARGAR_LINEAS(LID_LOCAL) : CARGAR(LID_LOCAL)

                'IGNORAR EL MOVIMIENTO
                Return True

            ' This is the mirror of PageUp: ascending order with TOP 1 picks the nearest higher ID
            ' under the same filters.
            Case Keys.PageDown
                'PAGE DOWN - SIGUIENTE
                'IR AL REGISTRO SIGUIENTE
                STR_SQL = "SELECT TOP 1 ID FROM TBL_DEUDAS WHERE ID > " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND ELIMINADO = 0 ORDER BY ID"
                Dim LID_REGISTRO As Long = LNG_SCALAR(STR_SQL, "", "")

                ' LID_LOCAL moves only when a strictly higher, positive ID comes back. The key is
                ' swallowed either way, so PageDown never reaches the grid while a debt is open.
                If LID_REGISTRO > LID_LOCAL And LID_REGISTRO > 0 Then LID_LOCAL = LID_REGISTRO : CARGAR_LINEAS(LID_LOCAL) : CARGAR(LID_LOCAL)

                'IGNORAR EL MOVIMIENTO
                Return True
        End Select
        ' Every other key keeps its default behaviour, including grid navigation and editing.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    '//
    '//CARGA CICLO DE VIDA INICIAL
    '//
    Dim INT_ACCION As Integer

    ''' <summary>
    ''' This is the ID of the debt shown in TBL_DEUDAS. It is 0 until Ficha opens an existing record
    ''' or GUARDAR inserts a new one, and the navigation, payment and ticket queries all key off it.
    ''' </summary>
    Dim LID_LOCAL As Long
    ''' <summary>
    ''' This is the debt type saved to the DEUDA column. Value 1 goes with RB_ACUENTA and value 2
    ''' with RB_DEUDA, and PNL_TIPO_CheckedChanged keeps it in step with the radio buttons.
    ''' </summary>
    Dim LID_TIPO As Long = 1
    ''' <summary>
    ''' This is the client to preselect. Ficha sets it only in add mode when a positive ID is
    ''' passed, and the PageUp/PageDown queries filter on it.
    ''' </summary>
    Dim LID_CLIENTE As Long = 0
    ''' <summary>
    ''' This holds the ID of the ticket header that GUARDAR_FACTURA last inserted. The callers read
    ''' it straight afterwards to open the new ticket in FRM_FACTURAS_DETALLE.
    ''' </summary>
    Dim LID_FACTURA As Long = 0
    ''' <summary>
    ''' This is set to True once the client combo has been filled, by either CARGAR_COMBOS or
    ''' CARGAR.
    ''' </summary>
    Dim BLN_COMBOS As Boolean = False

    ''' <summary>
    ''' Access checks run at load time, before the form is shown by ShowDialog in Ficha.
    ''' </summary>
    Private Sub FRM_IMPAGADOS_DETALLE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '//CARGAR COLORES DEL FORMULARIO
        ASIGNAR_COLOR_FORM(Me)

        ' Without the debts permission the form disposes itself and leaves Load at once, so
        ' nothing else on it is set up.
        If Not BLN_SEG(INT_BLNSEG.DEUDAS) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' Read-only users can view but not save, delete or print. CARGAR later re-enables these
        ' buttons only when this same flag is False.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            '//No puede hacer gastos
            CMD_GUARDAR.Enabled = False
            CMD_ELIMINAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
        End If

        ' When the admin-delete flag is set, the delete button stays off even for users who can
        ' write.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If
    End Sub

    '//
    '//CARGA DE FICHA
    '//
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        ' The mode is stored before anything loads, because CALCULAR_PENDIENTE, GUARDAR and the
        ' key handling all branch on it.
        INT_ACCION = sACCION
        Select Case sACCION
            Case MOD_VARIABLES.INT_ACCIONES.MODIFICAR
                LID_LOCAL = LID
                ' The paid field gets focus before the data loads, so that it is the starting
                ' control once the dialog opens.
                TXT_PAGADO.Select()

                ' The lines must load before CARGAR. CALCULAR_TOTALES inside it writes TXT_IMPORTE
                ' from the grid, and CARGAR then overwrites that with the stored IMPORTE before
                ' computing the pending amount.
                CARGAR_LINEAS(LID_LOCAL)

                CARGAR(LID_LOCAL)

            ' In add mode the optional LID is taken as a client ID to preselect, not as a debt ID.
            Case MOD_VARIABLES.INT_ACCIONES.AÑADIR
                If LID > 0 Then LID_CLIENTE = LID
                ' The combos load on a separate thread while LIMPIAR resets the fields.
                ' CARGAR_COMBOS uses LID_CLIENTE, so it has to be set before this starts.
                Dim oProceso As New System.Threading.Thread(AddressOf CARGAR_COMBOS)
                oProceso.Start()

                LIMPIAR()
                DTP_FECHA.Focus()
                DTP_FECHA.Select()
        End Select
        ' The dialog is modal, so control returns to the caller only after the form is closed or
        ' disposed by one of its buttons.
        Me.ShowDialog()
    End Sub

    '//
    '//CARGA DE DATOS
    '//
    Private Sub LIMPIAR()
        ' This puts the form back to a blank debt: today's date, type 1 (on account), no flags,
        ' and zero amounts shown with the currency symbol.
        DTP_FECHA.Value = Today
        LID_TIPO = 1
        TXT_CONCEPTO.Text = ""
        RB_ACUENTA.Checked = True
        CHK_COMPLETADO.Checked = False
        CHK_RECIBIDO.Checked = False
        CHK_ENTREGADO.Checked = False
        ' The ticket link stays hidden because a debt that has not been saved cannot have a ticket
        ' yet.
        LBL_TICKET.Visible = False
        TXT_IMPORTE.Text = "0 " & SIMBOLO
        TXT_PAGADO.Text = "0 " & SIMBOLO
        TXT_PENDIENTE.Text = "0 " & SIMBOLO
    End Sub

    ''' <summary>
    ''' This fills the combos for add mode. Only tax types that are not deleted are offered, ordered
    ''' by their VALOR.
    ''' </summary>
    Private Sub CARGAR_COMBOS()
        Dim STR_SQL As String = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_SQL += " ORDER BY VALOR"
        Dim oCliente As New Services
        oCliente.Url() = STR_SERVIDOR & "/Services.asmx"
        Dim ODT As DataTable = oCliente.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
        Dim ODR As DataTableReader = ODT.CreateDataReader

        Do While ODR.Read
            ' The Iva column takes the tax-type descriptions as plain strings. Lines keep the
            ' description, and GUARDAR later maps it back to an ID by looking up that text.
            Iva.Items.Add(ODR("DESCRIPCION").ToString)
        Loop
        ODR.Close()
        oCliente.Dispose()
        oCliente = Nothing

        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, MOD_VARIABLES.INT_ACCIONES.AÑADIR, False)

        ' The default client is chosen first. A positive LID_CLIENTE from Ficha then replaces it.
        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
        If LID_CLIENTE > 0 Then CMB_CLIENTE.SelectedValue = LID_CLIENTE

        ' The employee column offers the numbers 1 to LID_NUMERO_EMPLEADOS as strings.
        ' CARGAR_LINEAS clamps stored employees to this same range.
        For N As Integer = 1 To LID_NUMERO_EMPLEADOS
            Empleado.Items.Add(N.ToString)
        Next

        BLN_COMBOS = True
    End Sub

    ''' <summary>
    ''' This loads the payments linked to the debt, which are TBL_GASTOS rows whose IMPAGO equals
    ''' the debt ID. Rows with TIPO 1 show their amount as it is and any other TIPO shows it
    ''' negated, which matches the sum used in CALCULAR_PENDIENTE.
    ''' </summary>
    Private Sub LLENAR_GRID_COBROS(ByVal LID As Long)
        Dim SQL As String = "SELECT A.ID, A.FECHA, A.DESCRIPCION, CASE WHEN TIPO=1 THEN IMPORTE ELSE IMPORTE * -1 END AS TOTAL, B.FPAGO "
        SQL += " FROM TBL_GASTOS A "
        SQL += " LEFT JOIN TBL_AUX_FPAGO B ON A.FPAGO = B.ID "
        SQL += " WHERE A.ELIMINADO = 0 AND IMPAGO = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        SQL += " ORDER BY A.FECHA "

        LLENAR_GRID(GRID_COBROS, SQL, True, "", "")

        ' Recalculating after every payment refresh keeps the paid and pending fields in line with
        ' the grid that was just loaded.
        CALCULAR_TOTALES()
    End Sub

    '//
    '//LLENAR DATOS DE LA FICHA
    '//
    Private Sub CARGAR(ByVal LID As Long)
        ' A LID of 0 falls back to the current debt, so CARGAR(0) reloads whatever is open.
        If LID = 0 Then LID = LID_LOCAL

        Dim SQL As String = ""
        Try
            ' The client list is refilled for modify mode before the stored client is selected
            ' below. A failure here is caught and ignored, and the record still loads.
            LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.MODIFICAR, False)
            BLN_COMBOS = True
        Catch ex As Exception
        End Try

        Try
            SQL = "SELECT ID, ID_USUARIO, FECHA_IMPAGO, ID_CLIENTE, CONCEPTO, IMPORTE, PAGADO, PENDIENTE, DEUDA, "
            ' ISNULL turns NULL flags into 0, so the CBool conversions further down always receive
            ' a value.
            SQL += " ISNULL(COMPLETADO,0) AS COMPLETADO, ISNULL(RECIBIDO,0) AS RECIBIDO, ISNULL(ENTREGADO,0) AS ENTREGADO, ELIMINADO "
            SQL += " FROM TBL_DEUDAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
            Dim oCliente As New Services
            oCliente.Url() = STR_SERVIDOR & "/Services.asmx"
            Dim ODT As DataTable = oCliente.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)
            Dim ODR As DataTableReader = ODT.CreateDataReader

            Do While ODR.Read

                ' A NULL date leaves the picker at its current value instead of raising an error.
                If ODR("FECHA_IMPAGO") IsNot DBNull.Value Then DTP_FECHA.Text = STR_FORMATO(ODR("FECHA_IMPAGO").ToString, 1, 2)
                TXT_CONCEPTO.Text = STR_FORMATO(ODR("CONCEPTO").ToString, 6, 2)

                TXT_IMPORTE.Text = STR_FORMATO(ODR("IMPORTE").ToString, 3, 2)
                TXT_PAGADO.Text = STR_FORMATO(ODR("PAGADO").ToString, 3, 2)
                TXT_PENDIENTE.Text = STR_FORMATO(ODR("PENDIENTE").ToString, 3, 2)

                ' CBool is given the trimmed text of each flag column, so a stored 0 unchecks the
                ' box and 1 checks it.
                CHK_COMPLETADO.Checked = CBool(ODR("COMPLETADO").ToString.Trim)
                CHK_RECIBIDO.Checked = CBool(ODR("RECIBIDO").ToString.Trim)
                CHK_ENTREGADO.Checked = CBool(ODR("ENTREGADO").ToString.Trim)

                ' ID_CLIENTE goes through DBL_FILTRO before it is assigned as the combo's
                ' SelectedValue.
                CMB_CLIENTE.SelectedValue = DBL_FILTRO(ODR("ID_CLIENTE").ToString.Trim)

                ' The stored DEUDA value drives the radio buttons. Any value other than 1 or 2
                ' leaves both as they were, but LID_TIPO still keeps the stored number.
                LID_TIPO = CLng(ODR("DEUDA").ToString)
                Select Case LID_TIPO
                    Case 1
                        RB_ACUENTA.Checked = True
                    Case 2
                        RB_DEUDA.Checked = True
                End Select

                ' This looks for a ticket or invoice header that is not deleted and points back to
                ' this debt. When one exists, its number is shown on a clickable label and its ID
                ' is kept in the label's Tag for LBL_TICKET_Click.
                Dim LID_TICKET As Long = LNG_SCALAR("SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")

                If LID_TICKET > 0 Then
                    Dim STR_TICKET As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    LBL_TICKET.Visible = True
                    LBL_TICKET.Tag = LID_TICKET
                    LBL_TICKET.Text = "Ticket creado: " & STR_TICKET
                Else
                    LBL_TICKET.Visible = False
                    LBL_TICKET.Tag = ""
                End If
            Loop
            ODR.Close()
            'PAGADO Y PENDIENTE, LOS DE LOS COBROS DE LA DEUDA
            CALCULAR_PENDIENTE()

            oCliente.Dispose()
            oCliente = Nothing

        Catch ex As Exception
        End Try

        ' These are the buttons that CARGAR_LINEAS disabled. They come back only for users who are
        ' not read-only, and delete also needs the admin-delete flag to be off.
        If Not BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            '//Puede hacer pagos
            CMD_GUARDAR.Enabled = True

            If Not BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
                '//Puede eliminar
                CMD_ELIMINAR.Enabled = True
            End If
            CMD_IMPRIMIR.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This opens the linked ticket in the invoice form. The Tag holds the ticket ID that CARGAR
    ''' set, and it is empty when there is none.
    ''' </summary>
    Private Sub LBL_TICKET_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBL_TICKET.Click
        Dim LID As Long = LNG_FILTRO(LBL_TICKET.Tag)
        If LID > 0 Then
            ' The default form instance is used, and the call blocks while that form is open.
            FRM_FACTURAS_DETALLE.Ficha(MOD_VARIABLES.INT_ACCIONES.MODIFICAR, LID)

            ' The label is cleared and the link looked up again after the invoice form closes, so
            ' a ticket deleted there no longer shows here.
            LBL_TICKET.Visible = False
            LBL_TICKET.Tag = ""

            Dim LID_TICKET As Long = LNG_SCALAR("SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            If LID_TICKET > 0 Then
                Dim STR_TICKET As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                LBL_TICKET.Visible = True
                LBL_TICKET.Tag = LID_TICKET
                LBL_TICKET.Text = "Ticket creado: " & STR_TICKET
            End If
        End If
    End Sub

    ''' <summary>
    ''' This loads the lines of one debt into GRID_LINEAS. A LID of 0 means the current debt.
    ''' </summary>
    Private Sub CARGAR_LINEAS(Optional ByVal LID As Long = 0)
        If LID = 0 Then LID = LID_LOCAL

        Dim SQL As String = ""

        Try
            ' The buttons stay off while loading, so a save or delete cannot run against a
            ' half-filled grid. CARGAR switches them back on afterwards.
            If Not BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
                CMD_GUARDAR.Enabled = False
                CMD_ELIMINAR.Enabled = False
                CMD_IMPRIMIR.Enabled = False
            End If

            ' Unlike CARGAR_COMBOS, this query also includes deleted tax types. A line that still
            ' points at a retired type can then show its description in the Iva column.
            SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN
            SQL += " ORDER BY VALOR"
            Dim oCliente As New Services
            oCliente.Url() = STR_SERVIDOR & "/Services.asmx"
            Dim ODT As DataTable = oCliente.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)
            Dim ODR As DataTableReader = ODT.CreateDataReader

            Do While ODR.Read
                Iva.Items.Add(ODR("DESCRIPCION").ToString)
            Loop
            ODR.Close()
            oCliente.Dispose()
            oCliente = Nothing

            ' The employee numbers are added again in the same 1 to LID_NUMERO_EMPLEADOS range
            ' used for new debts.
            For N As Integer = 1 To LID_NUMERO_EMPLEADOS
                Empleado.Items.Add(N.ToString)
            Next
        Catch ex As Exception
        End Try

        Try
            SQL = "SELECT A.*, B.DESCRIPCION AS DESC_IVA "
            SQL += " FROM TBL_DEUDAS_LINEAS A "
            ' The tax description is joined on both the ID and the user, so the Iva cell shows
            ' text in the same form the combo offers.
            SQL += " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
            SQL += " WHERE A.ELIMINADO = 0 AND A.ID_DEUDA = " & LID & " AND A.ID_USUARIO = " & LID_LOGIN

            ' The rows are cleared first, so PageUp/PageDown reloads do not mix lines from two
            ' debts.
            GRID_LINEAS.Rows.Clear()

            Dim oCliente As New Services
            oCliente.Url() = STR_SERVIDOR & "/Services.asmx"
            Dim ODT As DataTable = oCliente.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)
            Dim ODR As DataTableReader = ODT.CreateDataReader
            Do While ODR.Read
                Dim STR_REFERENCIA As String = ODR("COD_REFERENCIA").ToString
                ' A reference code that is not in LISTA_REFERENCIAS is shown blank, so the cell
                ' holds only codes that autocomplete can offer.
                If Not LISTA_REFERENCIAS.Contains(STR_REFERENCIA) Then STR_REFERENCIA = ""

                Dim LID_EMPLEADO As Long = LNG_FILTRO(ODR("EMPLEADO").ToString)
                ' A stored employee number above the current employee count is reset to 1, so it
                ' is always one of the values in the Empleado column.
                If LID_EMPLEADO > LID_NUMERO_EMPLEADOS Then LID_EMPLEADO = 1

                ' The cells are added in column order: line ID, reference ID, code, description,
                ' quantity, price, tax description, discount, employee. CALCULAR_TOTALES, GUARDAR
                ' and GUARDAR_FACTURA all read the cells by these positions.
                GRID_LINEAS.Rows.Add(STR_FORMATO(ODR("ID").ToString, 7, 2), STR_FORMATO(ODR("ID_REFERENCIA").ToString, 7, 2), STR_FORMATO(STR_REFERENCIA, 6, 2), STR_FORMATO(ODR("DESCRIPCION").ToString, 6, 2), STR_FORMATO(ODR("CANTIDAD").ToString, 6, 2), STR_FORMATO(ODR("PRECIO").ToString, 3, 2), ODR("DESC_IVA").ToString.Trim, STR_FORMATO(ODR("DESCUENTO").ToString, 2, 3), STR_FORMATO(LID_EMPLEADO.ToString, 6, 2))
            Loop
            ODR.Close()

            oCliente.Dispose()
            oCliente = Nothing

            ' The payments grid loads after the lines, and CALCULAR_TOTALES runs again here. That
            ' second call covers the case where the payment load fails.
            LLENAR_GRID_COBROS(LID)

            '//CALCULAR IMPORTES
            CALCULAR_TOTALES()
        Catch ex As Exception
        End Try
    End Sub

    '
    '//CALCULAR IMPORTE PENDIENTE
    Private Sub CALCULAR_PENDIENTE()
        ' This sets the paid and pending fields and the completed flag from the total in
        ' TXT_IMPORTE and the payments linked to LID_LOCAL.
        Dim DBLTOTAL As Double = 0
        Dim DBLPAGADO As Double = 0
        Dim DBLPENDIENTE As Double = 0

        Dim SQL As String = "SELECT SUM(CASE WHEN TIPO=1 THEN IMPORTE ELSE IMPORTE * -1 END) AS TOTAL "
        SQL += " FROM TBL_GASTOS A "
        SQL += " WHERE A.ELIMINADO = 0 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        ' The total is read from the text box, so whatever last wrote TXT_IMPORTE decides it. That
        ' is either CALCULAR_TOTALES from the lines or CARGAR from the stored row.
        DBLTOTAL = DBL_FILTRO(TXT_IMPORTE.Text)

        ' A debt still in add mode has no saved ID, so its paid amount stays 0 and no query runs.
        If INT_ACCION <> MOD_VARIABLES.INT_ACCIONES.AÑADIR Then
            DBLPAGADO = DBL_SCALAR(SQL)
        End If

        ' For example, a total of 100 with payments of 70 and -10 gives 60 paid and 40 pending.
        DBLPENDIENTE = DBLTOTAL - DBLPAGADO

        ' Completion needs paid to equal the total exactly. When it does, the receipt button turns
        ' off, so no further payments can be added from this form.
        If DBLPAGADO = DBLTOTAL Then
            CHK_COMPLETADO.Checked = True
            CMD_RECIBO.Enabled = False
        Else
            CHK_COMPLETADO.Checked = False
            CMD_RECIBO.Enabled = True
        End If

        TXT_IMPORTE.Text = STR_FORMATO(DBLTOTAL.ToString, 3, 2)
        TXT_PAGADO.Text = STR_FORMATO(DBLPAGADO.ToString, 3, 2)
        TXT_PENDIENTE.Text = STR_FORMATO(DBLPENDIENTE.ToString, 3, 2)
    End Sub

    '
    '//CALCULAR TOTALES
    '
    Private Sub CALCULAR_TOTALES()
        ' This totals the lines and writes the discounted total to TXT_IMPORTE, then derives paid
        ' and pending from it.
        Dim DBLTOTAL1 As Double = 0
        Dim DBLLINEA As Double = 0
        Dim DBLTOTAL2 As Double = 0
        Dim DBLIVA As Double = 0
        Dim DBLDTO As Double = 0
        Dim DBLLINDTO As Double = 0
        Dim DBLBASE As Double = 0

        ' The loop runs over every row, including the grid's empty new-entry row. It relies on the
        ' cell values of that row converting without error.
        For N As Integer = 0 To GRID_LINEAS.Rows.Count - 1
            ' Quantity is converted with CLng and price with CDbl. For example, 2 units at 12,10
            ' give 24,20.
            DBLLINEA = CLng(GRID_LINEAS.Rows(N).Cells(4).Value) * CDbl(GRID_LINEAS.Rows(N).Cells(5).Value)
            DBLTOTAL1 += DBLLINEA
            ' The discount cell is a percentage of the line amount, so 10 on a line of 24,20 takes
            ' off 2,42.
            DBLLINDTO = DBLLINEA * DBL_FILTRO(GRID_LINEAS.Rows(N).Cells(7).Value) / 100
            DBLDTO += DBLLINDTO
            ' This takes the pre-tax part out of a tax-inclusive amount. If the Iva cell filters
            ' to 21, then 21,78 × 100 / 121 gives 18,00, and that is added to DBLIVA.
            DBLTOTAL2 = ((DBLLINEA - DBLLINDTO) * 100) / (DBL_FILTRO(GRID_LINEAS.Rows(N).Cells(6).Value) + 100)
            DBLIVA += DBLTOTAL2
        Next

        DBLBASE = DBLTOTAL1 - DBLDTO - DBLIVA

        Dim DBLTOTAL3 As Double = DBLTOTAL1 - DBLDTO

        ' The total shown is the gross sum minus the line discounts. For the line above, 24,20 −
        ' 2,42 gives 21,78.
        TXT_IMPORTE.Text = STR_FORMATO(DBLTOTAL3.ToString, 3, 2)

        CALCULAR_PENDIENTE()
    End Sub

    '
    '//--------------------------------------------------------------
    '//                      TIPO DE PAGO    
    '//--------------------------------------------------------------    
    'DETECTAR CAMBIO DE TIPO DE PAGO
    Private Sub PNL_TIPO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_ACUENTA.CheckedChanged, RB_DEUDA.CheckedChanged
        ' Both radio buttons share this handler, which fires once for the button that unchecks and
        ' once for the one that checks. After the second call LID_TIPO matches the checked button.
        If RB_DEUDA.Checked Then
            LID_TIPO = 2
        Else
            If RB_ACUENTA.Checked Then LID_TIPO = 1
        End If
    End Sub

    '//
    '//--------------------------------------------------------------
    '//                      COBROS    
    '//--------------------------------------------------------------    
    '//
    '//DOBLECLICK EN EL GRID DE COBROS
    Private Sub GRID_COBROS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_COBROS.DoubleClick
        ' Any error while opening or refreshing the payment is caught and ignored, so a failed
        ' double-click leaves the form unchanged.
        Try
            'SI EL GRID ESTA VACIO
            If GRID_COBROS.Rows.Count < 1 Then Exit Sub

            ' This opens the payment under the current row in modify mode, using the hidden ID
            ' column filled by LLENAR_GRID_COBROS.
            FRM_GASTOS_DETALLE.Ficha(MOD_VARIABLES.INT_ACCIONES.MODIFICAR, GRID_COBROS.CurrentRow.Cells("ID").Value, 0, False)

            ' After the payment form closes, the grid is reloaded and the totals recalculated, and
            ' the new figures are then written to the debt row.
            LLENAR_GRID_COBROS(LID_LOCAL)

            GUARDAR_IMPORTES()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This writes only the four amount fields to TBL_DEUDAS and leaves the header and lines alone.
    ''' It is used after a payment is added or changed, when just the totals have moved.
    ''' </summary>
    Private Function GUARDAR_IMPORTES() As Boolean
        Dim STR_SQL As String = ""
        STR_SQL = " UPDATE TBL_DEUDAS SET "
        STR_SQL += " IMPORTE = " & SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","
        STR_SQL += " PAGADO = " & SQL_FORMATO(TXT_PAGADO.Text, 2, 2) & ","
        STR_SQL += " PENDIENTE = " & SQL_FORMATO(TXT_PENDIENTE.Text, 2, 2) & ","
        ' COMPLETADO is saved from the checkbox that CALCULAR_PENDIENTE set, so it reflects the
        ' most recent recalculation.
        STR_SQL += " COMPLETADO = " & BOOL_FORMATO(CHK_COMPLETADO.Checked)
        STR_SQL += " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("ERROR ACTUALIZANDO LA DEUDA", MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function

    '//
    '//--------------------------------------------------------------
    '//                      BOTONERA SUPERIOR
    '//--------------------------------------------------------------    
    '//    
    Private Sub CMD_SALIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing closes the modal dialog and returns control to whoever called Ficha.
        Me.Dispose()
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' Validation runs first and also recalculates the pending amount. Only then does GUARDAR
        ' insert or update the header and lines.
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                ' Only headers with TIPO 2 count here, so a debt that already has a ticket is not
                ' offered a second one.
                Dim SQL As String = "SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND TIPO = 2 AND DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                ' The ticket offer appears only when the debt is fully paid. The form closes after
                ' a successful save whatever the answer.
                If CHK_COMPLETADO.Checked And LNG_SCALAR(SQL, "", "") = 0 Then
                    If MsgBox("SE HA COMPLETADO EL PAGO DEL ENCARGO, ¿DESEA CREAR TICKET?", vbYesNo) = vbYes Then
                        If GUARDAR_FACTURA() Then
                            Dim FRM As New FRM_FACTURAS_DETALLE
                            FRM.RD_FACTURA.Enabled = False
                            ' The new ticket opens in modify mode using the ID that
                            ' GUARDAR_FACTURA left in LID_FACTURA, with RD_FACTURA disabled before
                            ' the form is shown.
                            FRM.Ficha(MOD_VARIABLES.INT_ACCIONES.MODIFICAR, LID_FACTURA)
                            FRM.Dispose()
                            FRM = Nothing
                        End If
                    End If
                End If
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_SQL As String = ""

        ' In add mode nothing has been saved yet, so "delete" just closes the form.
        Select Case INT_ACCION
            Case MOD_VARIABLES.INT_ACCIONES.AÑADIR
                Me.Dispose()
            Case MOD_VARIABLES.INT_ACCIONES.MODIFICAR
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then

                    ' This is a soft delete of the debt row. If it fails, the linked payments are
                    ' left untouched.
                    STR_SQL = "UPDATE TBL_DEUDAS SET ELIMINADO = 1 WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If Not SQL_QUERY(STR_SQL, "", "") Then
                        MsgBox("ERROR BORRANDO DEUDA", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                    ' The payments linked to the debt are flagged deleted next. If this step
                    ' fails, the debt itself is already marked deleted.
                    STR_SQL = "UPDATE TBL_GASTOS SET ELIMINADO = 1 WHERE IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If Not SQL_QUERY(STR_SQL, "", "") Then
                        MsgBox("ERROR BORRANDO LOS MOVIMIENTOS ASOCIADOS A LA DEUDA", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                    Me.Dispose()
                End If
        End Select
    End Sub

    Private Sub CMD_CLIENTE_NUEVO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE_NUEVO.Click
        ' The ID is read before the client form opens. After that form closes, the combo tries to
        ' select the same ID.
        Dim LID As Long = OBTENER_ID("TBL_CLIENTES", "ID")

        FRM_CLIENTES_DETALLE.Ficha(MOD_VARIABLES.INT_ACCIONES.AÑADIR, 0)

        ' The client combo is refilled with the mode of this form, so a client created meanwhile
        ' can be selected.
        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCION, True)
        CMB_CLIENTE.SelectedValue = LID
        ' If the value does not match any item, the combo shows no text and falls back to the
        ' first client.
        If CMB_CLIENTE.Text = "" Then CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
    End Sub

    Private Sub CMD_RECIBO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_RECIBO.Click
        If VALIDAR_CONTROLES() Then
            ' The cash drawer opens only when both configuration values filter to 1.
            If LNG_FILTRO(STR_CAJON) = 1 And DBL_FILTRO(STR_TICKET_A4) = 1 Then RawPrinterHelper.OpenCashDrawer(STR_IMPRESORA)
            Select Case INT_ACCION
                Case MOD_VARIABLES.INT_ACCIONES.AÑADIR
                    ' A new debt has to be saved first so that the payment form receives a real
                    ' debt ID through LID_LOCAL.
                    If GUARDAR() Then
                        FRM_GASTOS_DETALLE.Ficha(INT_ACCIONES.AÑADIR, LID_LOCAL, 0, False)

                        LLENAR_GRID_COBROS(LID_LOCAL)
                    End If

                Case MOD_VARIABLES.INT_ACCIONES.MODIFICAR
                    ' An existing debt already has its ID, so the payment form opens in add mode
                    ' linked straight to it.
                    FRM_GASTOS_DETALLE.Ficha(INT_ACCIONES.AÑADIR, LID_LOCAL, 0, False)

                    LLENAR_GRID_COBROS(LID_LOCAL)
            End Select

            ' The recalculated amounts are written back to the debt row after the payment grid has
            ' been refreshed.
            GUARDAR_IMPORTES()
        End If
    End Sub

    Private Sub CMD_NUEVO_TICKET_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_NUEVO_TICKET.Click
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                ' A debt may produce only one ticket. A header with TIPO 2 that is not deleted and
                ' points to this debt blocks creating another.
                Dim SQL As String = "SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND TIPO = 2 AND DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                Dim LID_EXISTENTE As Long = LNG_SCALAR(SQL, "", "")
                If LID_EXISTENTE > 0 Then
                    Dim STR_FACTURA As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LNG_SCALAR(SQL, "", "") & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    MsgBox("YA SE HA CREADO EL TICKET T" & STR_FACTURA & " A PARTIR DE ESTA DEUDA")
                Else
                    ' The ticket is built from the lines now in the grid and the payments linked
                    ' to the debt. On success this form closes once the ticket form has been
                    ' shown.
                    If GUARDAR_FACTURA() Then
                        Dim FRM As New FRM_FACTURAS_DETALLE
                        FRM.RD_FACTURA.Enabled = False
                        FRM.Ficha(MOD_VARIABLES.INT_ACCIONES.MODIFICAR, LID_FACTURA)
                        FRM.Dispose()
                        FRM = Nothing
                        Me.Dispose()
                    Else
                        MsgBox("ERROR GUARDANDO EL TICKET A PARTIR DE LA DEUDA")
                    End If
                End If
            End If
        End If
    End Sub

    '//
    '//--------------------------------------------------------------
    '//                      GUARDAR
    '//--------------------------------------------------------------    
    '//
    '//GUARDAR
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""

        ' The SQL is built according to the mode. Afterwards the lines are written, and the mode
        ' is switched to MODIFICAR so that later saves update rather than insert.
        Select Case INT_ACCION
            Case MOD_VARIABLES.INT_ACCIONES.AÑADIR
                ' The new debt's ID is taken from OBTENER_ID before the insert, and that same
                ' value is used as ID_DEUDA for the lines below.
                LID_LOCAL = OBTENER_ID("TBL_DEUDAS", "ID")

                STR_SQL = "INSERT INTO TBL_DEUDAS (ID_USUARIO, FECHA_IMPAGO, ID_CLIENTE, CONCEPTO, IMPORTE, PAGADO, PENDIENTE, RECIBIDO, ENTREGADO, COMPLETADO, DEUDA, ELIMINADO) "
                STR_SQL += " VALUES (" & LID_LOGIN & ","
                STR_SQL += SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL += COMBO_FORMATO(CMB_CLIENTE) & ","
                STR_SQL += SQL_FORMATO(TXT_CONCEPTO.Text, 6, 2) & ","
                STR_SQL += SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","
                STR_SQL += SQL_FORMATO(TXT_PAGADO.Text, 2, 2) & ","
                STR_SQL += SQL_FORMATO(TXT_PENDIENTE.Text, 2, 2) & ","
                STR_SQL += BOOL_FORMATO(CHK_RECIBIDO.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_ENTREGADO.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_COMPLETADO.Checked) & ","
                ' The debt type goes in as a number from LID_TIPO, and ELIMINADO is always 0 on a
                ' new row.
                STR_SQL += LID_TIPO & ",0)"

            Case MOD_VARIABLES.INT_ACCIONES.MODIFICAR
                STR_SQL = "UPDATE TBL_DEUDAS"
                STR_SQL += " SET FECHA_IMPAGO = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL += " ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & ","
                STR_SQL += " CONCEPTO = " & SQL_FORMATO(TXT_CONCEPTO.Text, 6, 2) & ","
                STR_SQL += " IMPORTE = " & SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","
                STR_SQL += " PAGADO = " & SQL_FORMATO(TXT_PAGADO.Text, 2, 2) & ","
                STR_SQL += " PENDIENTE = " & SQL_FORMATO(TXT_PENDIENTE.Text, 2, 2) & ","
                STR_SQL += " RECIBIDO = " & BOOL_FORMATO(CHK_RECIBIDO.Checked) & ","
                STR_SQL += " ENTREGADO = " & BOOL_FORMATO(CHK_ENTREGADO.Checked) & ","
                STR_SQL += " COMPLETADO = " & BOOL_FORMATO(CHK_COMPLETADO.Checked) & ","
                STR_SQL += " DEUDA = " & LID_TIPO
                STR_SQL += " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End Select

        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("ERROR ACTUALIZANDO LA DEUDA", MsgBoxStyle.Exclamation)
            Return False
        Else

            Select Case INT_ACCION
                Case MOD_VARIABLES.INT_ACCIONES.AÑADIR
                    ' The loop stops at Count − 2 to skip the grid's trailing new-entry row, which
                    ' VALIDAR_CONTROLES also ignores.
                    For N As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                        ' The tax column holds a description, so it is turned back into an ID by
                        ' matching a tax type that is not deleted and belongs to this user. No
                        ' match gives whatever LNG_SCALAR returns for an empty result.
                        Dim LID_IVA As Long = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS(6, N).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")

                        STR_SQL = " INSERT INTO TBL_DEUDAS_LINEAS (ID_USUARIO, ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                        STR_SQL += " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                        STR_SQL += " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                        STR_SQL += SQL_FORMATO(GRID_LINEAS(1, N).Value.ToString, 7, 2) & ","
                        STR_SQL += SQL_FORMATO(GRID_LINEAS(2, N).Value.ToString, 6, 2) & ","
                        STR_SQL += SQL_FORMATO(GRID_LINEAS(3, N).Value.ToString, 6, 2) & ","
                        STR_SQL += SQL_FORMATO(GRID_LINEAS(4, N).Value.ToString, 7, 2) & ","
                        STR_SQL += SQL_FORMATO(GRID_LINEAS(5, N).Value.ToString, 2, 2) & ","
                        STR_SQL += LID_IVA & ","
                        STR_SQL += SQL_FORMATO(GRID_LINEAS(7, N).Value.ToString, 2, 3) & ","
                        STR_SQL += SQL_FORMATO(GRID_LINEAS(8, N).Value.ToString, 7, 2) & ",0)"

                        If Not SQL_QUERY(STR_SQL, "", "") Then
                            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                            ' The header row already exists at this point, so the mode is moved to
                            ' MODIFICAR. A retry then updates that row and inserts the lines as
                            ' new ones instead of creating a second debt.
                            INT_ACCION = MOD_VARIABLES.INT_ACCIONES.MODIFICAR
                            Return False
                        End If
                    Next
                Case MOD_VARIABLES.INT_ACCIONES.MODIFICAR
                    Dim STR_LINEAS As String = ""
                    For N As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                        ' A new row has no ID in column 0, so this becomes 0. The existence check
                        ' then fails and the row is inserted.
                        Dim LID_LINEA As Long = GRID_LINEAS.Rows(N).Cells(0).Value
                        Dim LID_IVA As Long = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS(6, N).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                        ' A line is updated only if its ID belongs to this debt and this user.
                        ' Anything else is inserted as a new line.
                        If LNG_SCALAR("SELECT COUNT(*) FROM TBL_DEUDAS_LINEAS WHERE ID = " & LID_LINEA & " AND ID_DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then
                            STR_SQL = " UPDATE TBL_DEUDAS_LINEAS SET"
                            STR_SQL += " ID_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS(1, N).Value.ToString, 7, 2) & ","
                            STR_SQL += " COD_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS(2, N).Value.ToString, 6, 2) & ","
                            STR_SQL += " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS(3, N).Value.ToString, 6, 2) & ","
                            STR_SQL += " CANTIDAD = " & SQL_FORMATO(GRID_LINEAS(4, N).Value.ToString, 7, 2) & ","
                            STR_SQL += " PRECIO = " & SQL_FORMATO(GRID_LINEAS(5, N).Value.ToString, 2, 2) & ","
                            STR_SQL += " IVA = " & LID_IVA & ","
                            STR_SQL += " DESCUENTO = " & SQL_FORMATO(GRID_LINEAS(7, N).Value.ToString, 2, 3) & ","
                            STR_SQL += " EMPLEADO = " & SQL_FORMATO(GRID_LINEAS(8, N).Value.ToString, 7, 2)
                            STR_SQL += " WHERE ID = " & LID_LINEA & " AND ID_USUARIO = " & LID_LOGIN
                        Else
                            ' A new line takes its ID from OBTENER_ID, and that value is what goes
                            ' into the kept-ID list.
                            LID_LINEA = OBTENER_ID("TBL_DEUDAS_LINEAS", "ID")

                            STR_SQL = " INSERT INTO TBL_DEUDAS_LINEAS (ID_USUARIO, ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                            STR_SQL += " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                            STR_SQL += " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                            STR_SQL += SQL_FORMATO(GRID_LINEAS(1, N).Value.ToString, 7, 2) & ","
                            STR_SQL += SQL_FORMATO(GRID_LINEAS(2, N).Value.ToString, 6, 2) & ","
                            STR_SQL += SQL_FORMATO(GRID_LINEAS(3, N).Value.ToString, 6, 2) & ","
                            STR_SQL += SQL_FORMATO(GRID_LINEAS(4, N).Value.ToString, 7, 2) & ","
                            STR_SQL += SQL_FORMATO(GRID_LINEAS(5, N).Value.ToString, 2, 2) & ","
                            STR_SQL += LID_IVA & ","
                            STR_SQL += SQL_FORMATO(GRID_LINEAS(7, N).Value.ToString, 2, 3) & ","
                            STR_SQL += SQL_FORMATO(GRID_LINEAS(8, N).Value.ToString, 7, 2) & ",0)"
                        End If

                        If Not SQL_QUERY(STR_SQL, "", "") Then
                            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                            Return False
                        End If

                        ' Each line that was saved, whether updated or inserted, adds its ID here.
                        ' The list then marks which lines survive.
                        STR_LINEAS += LID_LINEA.ToString & ","
                    Next

                    If STR_LINEAS <> "" Then
                        STR_LINEAS = STR_LINEAS.Substring(0, Len(STR_LINEAS) - 1)
                        ' Lines of this debt missing from the list were removed from the grid, so
                        ' they are soft-deleted. For example, kept IDs "5,7,9" flag every other
                        ' line of the debt.
                        STR_SQL = "UPDATE TBL_DEUDAS_LINEAS SET ELIMINADO = 1 WHERE ID_DEUDA = " & LID_LOCAL & " AND ID NOT IN (" & STR_LINEAS & ") AND ID_USUARIO = " & LID_LOGIN
                        If Not SQL_QUERY(STR_SQL, "", "") Then
                            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    End If
            End Select

            INT_ACCION = MOD_VARIABLES.INT_ACCIONES.MODIFICAR

            Return True
        End If
    End Function

    '//
    '//--------------------------------------------------------------
    '//                      VALIDAR EL CONTENIDO DE LOS CONTROLES
    '//--------------------------------------------------------------    
    '//
    Private Function VALIDAR_CONTROLES() As Boolean
        ' A client value of 0 means none is selected, and saving stops.
        If COMBO_FORMATO(CMB_CLIENTE) = 0 Then
            MsgBox("DEBE SELECCIONAR EL CLIENTE ANTES DE CONTINUAR")
            CMB_CLIENTE.Focus()
            Return False
        End If

        ' An empty total becomes "0" before CALCULAR_PENDIENTE reads it.
        If TXT_IMPORTE.Text = "" Then TXT_IMPORTE.Text = "0"

        CALCULAR_PENDIENTE()

        '//SI LA FACTURA NO TIENE LINEAS NO SE GUARDA
        If GRID_LINEAS.RowCount < 2 Then
            MsgBox("DEBE INTRODUCIR LINEAS EN LA FACTURA PARA PODER GUARDARLA... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            GRID_LINEAS.Focus()
            Return False
        End If

        For N As Integer = 0 To GRID_LINEAS.Rows.Count - 2
            ' Empty reference cells are set to "" so that the .Value.ToString calls in GUARDAR and
            ' GUARDAR_FACTURA do not fail on Nothing.
            If GRID_LINEAS.Rows(N).Cells(1).Value Is Nothing Then GRID_LINEAS.Rows(N).Cells(1).Value = ""
            If GRID_LINEAS.Rows(N).Cells(2).Value Is Nothing Then GRID_LINEAS.Rows(N).Cells(2).Value = ""

            ' A line must have a description before the debt can be saved.
            If GRID_LINEAS.Rows(N).Cells(3).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If
            ' An employee is required on every line, because it is saved as a number with each
            ' line.
            If GRID_LINEAS.Rows(N).Cells(8).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS SIN EMPLEADO ASIGNADO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If
        Next

        TXT_CONCEPTO.Focus()

        Return True
    End Function

    ''' <summary>
    ''' This creates a ticket (LID_TIPO 2, the default) or an invoice (1) from the debt in four
    ''' steps: header, totals, lines, then one payment row per method. A failure at any step returns
    ''' False, and the rows already written stay in place.
    ''' </summary>
    Private Function GUARDAR_FACTURA(Optional ByVal LID_TIPO As Long = 2) As Boolean
        '1 FACTURA; 2 TICKET
        Dim SQL As String = ""
        Dim STR_NUMERO As String = ""

        ' The ticket is dated with the latest linked payment. If there is none, the form's date is
        ' used.
        SQL = "SELECT MAX(FECHA) FROM TBL_GASTOS WHERE IMPAGO = " & LID_LOCAL & " AND ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        Dim STR_FECHA As String = STR_SCALAR(SQL, "", "")

        If STR_FECHA = "" Then STR_FECHA = DTP_FECHA.Value.ToShortDateString()

        ' The header ID is kept in the field so that callers can open the new ticket afterwards.
        LID_FACTURA = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")

        Select Case LID_TIPO
            Case 1
                ' The next number comes from the invoice or ticket series and is padded to eight
                ' digits, so 123 becomes "00000123".
                STR_NUMERO = OBTENER_ID("(SELECT * FROM CS_FACTURAS_FACTURA WHERE ELIMINADO = 0) AS A", "NUMERO").ToString.PadLeft(8, "0"c)
            Case 2
                STR_NUMERO = OBTENER_ID("(SELECT * FROM CS_FACTURAS_TICKET WHERE ELIMINADO = 0) AS A", "NUMERO").ToString.PadLeft(8, "0"c)
        End Select

        Dim N1 As Long = 1
        ' The header's payment method is the highest method from 1 to 3 that has a positive
        ' payment. With payments by methods 1 and 3 it ends as 3, and if none match it stays 1.
        For N As Integer = 1 To 3
            SQL = "SELECT COUNT(*) FROM TBL_GASTOS WHERE IMPORTE > 0 AND FPAGO = " & N & " AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            If LNG_SCALAR(SQL, "", "") > 0 Then N1 = N
        Next

        SQL = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
        SQL += " VALUES (" & LID_LOGIN & ","
        SQL += SQL_FORMATO(STR_NUMERO, 6, 2) & ","
        SQL += SQL_FORMATO(STR_FECHA, 1, 2) & ","
        SQL += SQL_FORMATO(Now.ToShortTimeString(), 5, 2) & ","
        SQL += COMBO_FORMATO(CMB_CLIENTE) & ","
        SQL += LID_TIPO & ","
        SQL += N1 & ","
        SQL += LID_LOCAL & ",0)"

        If Not SQL_QUERY(SQL, "", "") Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        Dim DBLTOTAL1 As Double = 0
        Dim DBLLINEA As Double = 0
        Dim DBLTOTAL2 As Double = 0
        Dim DBLIVA As Double = 0
        Dim DBLDTO As Double = 0
        Dim DBLLINDTO As Double = 0
        Dim DBLBASE As Double = 0

        ' The totals are the same sums as in CALCULAR_TOTALES, taken over every grid row.
        For N As Integer = 0 To GRID_LINEAS.Rows.Count - 1
            DBLLINEA = CLng(GRID_LINEAS.Rows(N).Cells(4).Value) * CDbl(GRID_LINEAS.Rows(N).Cells(5).Value)
            DBLTOTAL1 += DBLLINEA
            DBLLINDTO = DBLLINEA * DBL_FILTRO(GRID_LINEAS.Rows(N).Cells(7).Value) / 100
            DBLDTO += DBLLINDTO
            DBLTOTAL2 = ((DBLLINEA - DBLLINDTO) * 100) / (DBL_FILTRO(GRID_LINEAS.Rows(N).Cells(6).Value) + 100)
            DBLIVA += DBLTOTAL2
        Next

        DBLBASE = DBLTOTAL1 - DBLDTO - DBLIVA

        Dim DBLTOTAL3 As Double = DBLTOTAL1 - DBLDTO

        SQL = "INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        SQL += " VALUES (" & LID_LOGIN & "," & LID_FACTURA & ","
        SQL += SQL_FORMATO(DBLTOTAL1.ToString, 2, 2) & ","
        SQL += SQL_FORMATO(DBLDTO.ToString, 2, 2) & ","
        ' BASE_IMP is given the summed pre-tax amount and IVA the remainder. With 21,78 inclusive
        ' at 21 they get 18,00 and 3,78.
        SQL += SQL_FORMATO(DBLIVA.ToString, 2, 2) & ","
        SQL += SQL_FORMATO(DBLBASE.ToString, 2, 2) & ","
        SQL += SQL_FORMATO(DBLTOTAL3.ToString, 2, 2) & ")"

        If Not SQL_QUERY(SQL, "", "") Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' The lines are copied to the ticket using the same column mapping as GUARDAR, again
        ' skipping the new-entry row.
        For N As Integer = 0 To GRID_LINEAS.Rows.Count - 2
            Dim LID_IVA As Long = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS(6, N).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")

            SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
            SQL += " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
            SQL += " VALUES (" & LID_LOGIN & "," & LID_FACTURA & ","
            SQL += SQL_FORMATO(GRID_LINEAS(1, N).Value.ToString, 7, 2) & ","
            SQL += SQL_FORMATO(GRID_LINEAS(2, N).Value.ToString, 6, 2) & ","
            SQL += SQL_FORMATO(GRID_LINEAS(3, N).Value.ToString, 6, 2) & ","
            SQL += SQL_FORMATO(GRID_LINEAS(4, N).Value.ToString, 7, 2) & ","
            SQL += SQL_FORMATO(GRID_LINEAS(5, N).Value.ToString, 2, 2) & ","
            SQL += LID_IVA & ","
            SQL += SQL_FORMATO(GRID_LINEAS(7, N).Value.ToString, 2, 3) & ","
            SQL += SQL_FORMATO(GRID_LINEAS(8, N).Value.ToString, 7, 2) & ",0)"

            If Not SQL_QUERY(SQL, "", "") Then
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL TICKET ...", MsgBoxStyle.Exclamation)
                Return False
            End If
        Next

        ' Each payment method gets its own signed sum of linked payments. TIPO 1 counts as
        ' positive and any other TIPO as negative, as in the payments grid.
        Dim DBL_TARJETA As Double = DBL_SCALAR("SELECT SUM(CASE WHEN TIPO = 1 THEN IMPORTE ELSE IMPORTE * -1 END) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND FPAGO = 1 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_EFECTIVO As Double = DBL_SCALAR("SELECT SUM(CASE WHEN TIPO = 1 THEN IMPORTE ELSE IMPORTE * -1 END) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND FPAGO = 2 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_TRANSFERENCIA As Double = DBL_SCALAR("SELECT SUM(CASE WHEN TIPO = 1 THEN IMPORTE ELSE IMPORTE * -1 END) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND FPAGO = 3 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_CHEQUE_RESTAURANTE As Double = DBL_SCALAR("SELECT SUM(CASE WHEN TIPO = 1 THEN IMPORTE ELSE IMPORTE * -1 END) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND FPAGO = 4 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_OTROS As Double = DBL_SCALAR("SELECT SUM(CASE WHEN TIPO = 1 THEN IMPORTE ELSE IMPORTE * -1 END) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND FPAGO = 5 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN)
        ' All payment inserts and header updates are collected into one batch of
        ' semicolon-separated statements and sent in a single call.
        SQL = ""
        For N As Integer = 1 To 5
            Select Case N
                Case 1
                    ' A payment row is written for every method whose sum is not zero, including
                    ' negative ones.
                    If DBL_TARJETA <> 0 Then
                        SQL += "INSERT INTO TBL_COBROS (ID_USUARIO, ID_FACTURA, FECHA, FPAGO, COBRADO, CAMBIO) VALUES ("
                        SQL += LID_LOGIN & "," & LID_FACTURA & ",CURRENT_TIMESTAMP, 1, " & SQL_FORMATO(DBL_TARJETA, 2, 2) & ",0);"
                    End If
                Case 2
                    If DBL_EFECTIVO <> 0 Then
                        SQL += "INSERT INTO TBL_COBROS (ID_USUARIO, ID_FACTURA, FECHA, FPAGO, COBRADO, CAMBIO) VALUES ("
                        SQL += LID_LOGIN & "," & LID_FACTURA & ",CURRENT_TIMESTAMP, 2, " & SQL_FORMATO(DBL_EFECTIVO, 2, 2) & ",0);"
                    End If
                Case 3
                    If DBL_TRANSFERENCIA <> 0 Then
                        SQL += "INSERT INTO TBL_COBROS (ID_USUARIO, ID_FACTURA, FECHA, FPAGO, COBRADO, CAMBIO) VALUES ("
                        SQL += LID_LOGIN & "," & LID_FACTURA & ",CURRENT_TIMESTAMP, 3, " & SQL_FORMATO(DBL_TRANSFERENCIA, 2, 2) & ",0);"
                    End If
                Case 4
                    If DBL_CHEQUE_RESTAURANTE <> 0 Then
                        SQL += "INSERT INTO TBL_COBROS (ID_USUARIO, ID_FACTURA, FECHA, FPAGO, COBRADO, CAMBIO) VALUES ("
                        SQL += LID_LOGIN & "," & LID_FACTURA & ",CURRENT_TIMESTAMP, 4, " & SQL_FORMATO(DBL_CHEQUE_RESTAURANTE, 2, 2) & ",0);"
                    End If
                Case 5
                    If DBL_OTROS <> 0 Then
                        SQL += "INSERT INTO TBL_COBROS (ID_USUARIO, ID_FACTURA, FECHA, FPAGO, COBRADO, CAMBIO) VALUES ("
                        SQL += LID_LOGIN & "," & LID_FACTURA & ",CURRENT_TIMESTAMP, 5, " & SQL_FORMATO(DBL_OTROS, 2, 2) & ",0);"
                    End If
            End Select

            Select Case N
                Case 1
                    ' Only positive sums update the header's method. Because they run in method
                    ' order, the last positive method overwrites the value chosen in the earlier
                    ' loop.
                    If DBL_TARJETA > 0 Then SQL += "UPDATE TBL_FACTURAS_CABECERAS SET FPAGO = 1 WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN & ";"
                Case 2
                    If DBL_EFECTIVO > 0 Then SQL += "UPDATE TBL_FACTURAS_CABECERAS SET FPAGO = 2 WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN & ";"
                Case 3
                    If DBL_TRANSFERENCIA > 0 Then SQL += "UPDATE TBL_FACTURAS_CABECERAS SET FPAGO = 3 WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN & ";"
                Case 4
                    If DBL_CHEQUE_RESTAURANTE > 0 Then SQL += "UPDATE TBL_FACTURAS_CABECERAS SET FPAGO = 4 WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN & ";"
                Case 5
                    If DBL_OTROS > 0 Then SQL += "UPDATE TBL_FACTURAS_CABECERAS SET FPAGO = 5 WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN & ";"
            End Select
        Next

        ' When no method has a nonzero sum the batch is empty, and nothing is sent.
        If SQL <> "" Then
            If Not SQL_QUERY(SQL, "", "") Then
                MsgBox("ERROR INTRODUCIENDO LOS COBROS EN LA TABLA COBROS")
                Return False
            End If
        End If

        Return True
    End Function

    '//
    '//--------------------------------------------------------------
    '//                      VALIDAR CONTENIDO DE LINEAS DE IMPAGO
    '//--------------------------------------------------------------    
    '//
    'BUSCAR REFERENCIA POR CODIGO
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit
        ' This runs when a cell edit finishes. Depending on the column, it fills a line from its
        ' reference code, normalises a value, and recalculates the totals.
        Dim Sql As String = ""
        '//Buscar la referencia por el codigo
        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            ' The code is read through the "Referencia" column name; column index 2 is the same
            ' column.
            Dim Busqueda As String = GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value

            If Busqueda Is Nothing Then Exit Sub

            ' The code match is case-insensitive, because both the stored code and the typed text
            ' are compared in upper case.
            Sql = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND UPPER(CODIGO) = " & SQL_FORMATO(Busqueda, 6, 2).ToString.ToUpper()

            ' References are shared across a group when a group is set and group references are
            ' enabled. Otherwise only this user's references are searched.
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                Sql += " AND ID_GRUPO = " & LID_GRUPO
            Else
                Sql += " AND ID_USUARIO = " & LID_LOGIN
            End If

            Dim LID_REFERENCIA As Long = LNG_SCALAR(Sql, "", "")

            If LID_REFERENCIA = 0 Then
                ' An unknown code is cleared, and the rest of the line is left untouched.
                GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
                Exit Sub
            End If

            Sql = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                Sql += " AND ID_GRUPO = " & LID_GRUPO
            Else
                Sql += " AND ID_USUARIO = " & LID_LOGIN
            End If

            Dim LID_IVA As Long = LNG_SCALAR(Sql, "", "")
            Dim DBL_IVA As Double = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA)
            ' The reference's tax type is mapped by its rate to this user's active tax description
            ' with the same VALOR, so the Iva cell holds a value the combo offers.
            Dim STR_IVA As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND VALOR = " & DBL_IVA & " AND ID_USUARIO = " & LID_LOGIN, "", "")

            GRID_LINEAS("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_REFERENCIA

            '//Descripcion
            If GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                Sql = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    Sql += " AND ID_GRUPO = " & LID_GRUPO
                Else
                    Sql += " AND ID_USUARIO = " & LID_LOGIN
                End If

                GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(Sql, "", "")
            End If

            '//precio
            If DBL_FILTRO(GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value) = 0 Then
                Sql = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    Sql += " AND ID_GRUPO = " & LID_GRUPO
                Else
                    Sql += " AND ID_USUARIO = " & LID_LOGIN
                End If

                GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR(Sql, "", ""), 3, 2)
            End If

            GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA

            CALCULAR_TOTALES()
        End If


        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            ' An empty quantity, or "0" or "00", becomes 1, so a line never totals zero by
            ' mistake.
            If GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "" Or GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0" Or GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00" Then GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"

            CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            If GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                ' A missing price is replaced by a zero amount in the same text form that LIMPIAR
                ' uses.
                GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
            Else
                GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value, 3, 2)
            End If

            CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            If GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                ' A missing discount becomes "0"; otherwise the value is reformatted.
                GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            Else
                GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value, 2, 3)
            End If

            CALCULAR_TOTALES()
        End If
    End Sub

    ''' <summary>
    ''' The grid reuses its editing controls across cells. Autocomplete is therefore set or cleared
    ''' for each column, and handlers are removed before being added again so they fire only once
    ''' per key.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing
        If TypeOf (e.Control) Is TextBox Then
            '//PONER TODOS LOS TEXTOS EN MAYÚSCULAS Y LOS NUMERICOS SOLO
            Dim TXT As TextBox = CType(e.Control, TextBox)

            ' Only the reference code column autocompletes, from LISTA_REFERENCIAS. Every other
            ' text column has autocomplete turned off.
            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                '//AUTOCOMPLETAR EL CONTROL PARA LAS REFERENCIAS
                TXT.AutoCompleteCustomSource = LISTA_REFERENCIAS
                TXT.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                TXT.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else
                TXT.AutoCompleteCustomSource = Nothing
                TXT.AutoCompleteMode = AutoCompleteMode.None
                TXT.AutoCompleteSource = AutoCompleteSource.None
            End If

            '//COMPROBAR LO QUE SE ESCRIBE
            RemoveHandler TXT.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler TXT.KeyPress, AddressOf VALIDAR_KEYPRESS

            RemoveHandler TXT.KeyDown, AddressOf VALIDAR_KEYDOWN
            AddHandler TXT.KeyDown, AddressOf VALIDAR_KEYDOWN
        End If
        If TypeOf (e.Control) Is DataGridViewComboBoxEditingControl Then
            '//PONER TODOS LOS TEXTOS EN MAYÚSCULAS Y LOS NUMERICOS SOLO
            Dim CMB As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)

            ' The code column, when edited through a combo, becomes an editable drop-down with
            ' suggestions.
            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                '//AUTOCOMPLETAR EL CONTROL PARA LAS REFERENCIAS
                CMB.DropDownStyle = ComboBoxStyle.DropDown
                CMB.AutoCompleteMode = AutoCompleteMode.Suggest
            End If

            RemoveHandler CMB.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
            AddHandler CMB.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
        End If
    End Sub

    ''' <summary>
    ''' This fires when a combo cell's selection changes, and only acts in the tax column, index 6.
    ''' </summary>
    Private Sub VALIDAR_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim CMB As ComboBox = CType(sender, ComboBox)
        Dim Sql As String = ""

        If GRID_LINEAS.CurrentCell.ColumnIndex = 6 Then
            ' The selected description is written to the Iva cell and the edit is committed, so
            ' CALCULAR_TOTALES sees the new rate.
            GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = CMB.Items(CMB.SelectedIndex).ToString
            GRID_LINEAS.EndEdit()
            CALCULAR_TOTALES()
        End If

        ' The handler detaches itself after one change. GRID_LINEAS_EDITINGCONTROLSHOWING attaches
        ' it again for the next edit.
        RemoveHandler CMB.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
    End Sub

    ''' <summary>
    ''' F2 works as a lookup key in the grid. In the description column it opens a reference search,
    ''' and in the price column it shows cost and sale price.
    ''' </summary>
    Private Sub VALIDAR_KEYDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.F2
                Select Case GRID_LINEAS.CurrentCell.ColumnIndex
                    'BUSCADOR DE REFERENCIAS
                    Case 3
                        ' The edit is committed first so the typed description is in the cell
                        ' before the search uses it.
                        GRID_LINEAS.EndEdit()

                        If GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Exit Sub

                        Dim STR_NOMBRE As String = GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value.ToString
                        ' This searches for references that are not deleted and whose description
                        ' contains the typed text, limited to this user.
                        Dim STR_SQL As String = "SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND DESCRIPCION LIKE '%' + " & SQL_FORMATO(STR_NOMBRE, 6, 2) & " + '%' AND ID_USUARIO = " & LID_LOGIN

                        FRM_SELECCION.FICHA(STR_SQL, "BUSCAR REFERENCIA")

                        ' FRM_SELECCION is shown modally, and its ID_BUSCADO is read after it
                        ' closes. Only a positive ID fills the line.
                        Dim LID_NUEVO_ID As Long = FRM_SELECCION.ID_BUSCADO

                        If LID_NUEVO_ID > 0 Then
                            STR_SQL = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_NUEVO_ID
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                            End If

                            Dim LID_IVA As Long = LNG_SCALAR(STR_SQL, "", "")
                            Dim DBL_IVA As Double = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA)
                            Dim STR_IVA As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND VALOR = " & DBL_IVA & " AND ID_USUARIO = " & LID_LOGIN, "", "")

                            ' A chosen reference replaces the whole line: code, description,
                            ' price, tax, quantity 1, discount 0 and the default employee.
                            GRID_LINEAS("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_NUEVO_ID

                            '//codigo
                            STR_SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & LID_NUEVO_ID
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                            End If

                            GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")

                            '//Descripcion
                            STR_SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_NUEVO_ID
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                            End If

                            GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")

                            '//precio
                            STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_NUEVO_ID
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                            End If

                            GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR(STR_SQL, "", ""), 3, 2)

                            GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA
                            GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
                            GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
                            GRID_LINEAS("empleado", GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString

                            CALCULAR_TOTALES()
                        End If
                    Case 5
                        ' Users with the hide-cost flag get nothing from F2 on the price column.
                        If BLN_SEG(INT_BLNSEG.OCULTARPVC) Then Exit Sub

                        ' The cost and sale prices are looked up from the code now in the line,
                        ' within the same group or user scope used elsewhere.
                        Dim SQL As String = "SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = " & SQL_FORMATO(GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value, 6, 2)
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            SQL += " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            SQL += " AND ID_USUARIO = " & LID_LOGIN
                        End If

                        Dim LID_REFERENCIA As Long = LNG_SCALAR(SQL, "", "")
                        SQL = "SELECT PVC FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            SQL += " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            SQL += " AND ID_USUARIO = " & LID_LOGIN
                        End If

                        Dim DBL_PRECIO_COSTE As Double = DBL_SCALAR(SQL)
                        SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            SQL += " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            SQL += " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        Dim DBL_PRECIO_VENTA As Double = DBL_SCALAR(SQL)
                        Dim STR_MENSAJE As String = "INFORMACION DE LA REFERENCIA: " & vbNewLine
                        STR_MENSAJE += "PVC (PRECIO DE COSTE): " & STR_FORMATO(DBL_PRECIO_COSTE, 3, 2) & vbNewLine
                        STR_MENSAJE += "PVP (PRECIO DE VENTA): " & STR_FORMATO(DBL_PRECIO_VENTA, 3, 2)
                        MsgBox(STR_MENSAJE)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Typing is filtered per column. Quantity takes digits, backspace, and a minus only as the
    ''' first character. Price and discount take digits and a single comma.
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            ' A rejected key is blanked, so it never reaches the text box.
            If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(8) And e.KeyChar <> "-" Then e.KeyChar = ""
            '//No dejar introducir "-" si no es la primera posicion
            If e.KeyChar = "-" Then
                ' A minus is refused once anything has been typed, so it can only start the
                ' number.
                If CType(sender, TextBox).Text.Length > 0 Then e.KeyChar = ""
            End If
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Or GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            ' A dot becomes a comma, so either key gives the decimal separator these fields use.
            If e.KeyChar = "." Then e.KeyChar = ","

            ' ChrW(3) (Ctrl+C) and backspace pass through alongside digits and the comma.
            If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(8) And e.KeyChar <> "," And e.KeyChar <> ChrW(3) Then e.KeyChar = ""
            If e.KeyChar = "," Then
                '//NO METER "," COMO PRIMER CARACTER
                If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
                ' A second comma is refused if the text already contains one.
                If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' New rows get defaults: quantity 1, discount 0, the default employee, a zero price and the
    ''' user's default tax type.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded
        '//ESTABLECER VALORES PREDETERMINADOS CUANDO SE AÑADE LA LINEA
        '//CARGAR LAS REFERENCIAS DEPENDIENDO DEL GRUPO AL QUE PERTENEZCAN
        If GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub

        Dim STR_IVA_OMISION As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN, "", "")

        '//VALIDACION PARA SABER SI ES UNA LINEA QUE ACABA DE CREAR
        '//CUANDO SE CREA UNA LINEA DE PASO LAS CANTIDADES NULAS POR DEFECTO
        If GRID_LINEAS("ID", GRID_LINEAS.CurrentRow.Index).Value Is Nothing = False Then Exit Sub

        If GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
        If GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
        If GRID_LINEAS("empleado", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS("empleado", GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString
        If GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
        If GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA_OMISION
    End Sub

    ''' <summary>
    ''' The totals are recalculated after a line is deleted. Any error during that is ignored.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GRID_LINEAS.RowsRemoved
        Try
            CALCULAR_TOTALES()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Leaving a row runs the same per-column handling as finishing a cell, based on the current
    ''' cell, and then recalculates.
    ''' </summary>
    Private Sub GRID_LINEAS_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.RowValidated
        GRID_LINEAS_CellEndEdit(sender, e)

        CALCULAR_TOTALES()
    End Sub

    ''' <summary>
    ''' The global discount box accepts the same characters as the price cells plus "%", which
    ''' switches CMD_AD to percentage mode.
    ''' </summary>
    Private Sub TXT_AD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_AD.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","

        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(8) And e.KeyChar <> "," And e.KeyChar <> "%" And e.KeyChar <> ChrW(3) Then e.KeyChar = ""
        If e.KeyChar = "," Then
            '//NO METER "," COMO PRIMER CARACTER
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
            If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
        End If
    End Sub

    '//
    '//--------------------------------------------------------------
    '//                      AJUSTE DE IVA
    '//--------------------------------------------------------------    
    '//
    Private Sub CMD_AD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AD.Click
        Dim DBL_IMPORTE As Double = 0              'SUMA TOTAL DE LAS LINEAS DE LA TABLA
        Dim DBL_DESCUENTO As Double = 0            'DESCUENTO QUE SE QUIERE HACER
        Dim DBL_TOTAL As Double = 0                'DIFERENCIA ENTRE IMPORTE Y DESCUENTO, EL TOTAL DE LA FACTURA CON EL DESCUENTO QUE SE HA INTRODUCIDO
        Dim BLNDESCUENTOLINEA As Boolean = False

        '//DESCUENTO EN PORCENTAJE
        If TXT_AD.Text.Contains("%") Then
            TXT_AD.Text = TXT_AD.Text.Replace("%", "").Trim
            ' A percentage above 100 is rejected and the box is cleared.
            If DBL_FILTRO(TXT_AD.Text) > 100 Then
                MsgBox("EL DESCUENTO NO PUEDE VALER MAS DEL 100%", MsgBoxStyle.Exclamation, "ERROR")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If

            '//MANDAR LA CANTIDAD POR LA QUE SE QUIERE DESCONTAR A TODAS LAS LINEAS
            For N As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                GRID_LINEAS.Rows(N).Cells(7).Value = STR_FORMATO(TXT_AD.Text, 4, 2)
            Next

            CALCULAR_TOTALES()

            TXT_AD.Text = ""

            Exit Sub
        End If

        'DESCUENTO EN IMPORTE
        If DBL_FILTRO(TXT_AD.Text) = 0 Then
            MsgBox("EL IMPORTE DE DESCUENTO GLOBAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_AD.Focus()
            TXT_AD.Text = ""
            Exit Sub
        Else
            DBL_DESCUENTO = DBL_FILTRO(TXT_AD.Text)

            ' The Yes and No buttons are relabelled before the prompt. Yes ("Aplicar Total") sets
            ' BLNDESCUENTOLINEA to True, and the amount is spread across all lines.
            MOD_PANTALLAS.CustomMessageBox.PatchMsgBox(New String() {"Aplicar Total", "Aplicar Linea"})
            Select Case MsgBox("¿Desea aplicar el descuento en la linea seleccionada o en el total?", vbYesNo, "Descuento")
                Case MsgBoxResult.Yes
                    BLNDESCUENTOLINEA = True
                Case MsgBoxResult.No
                    BLNDESCUENTOLINEA = False
            End Select

            If BLNDESCUENTOLINEA Then
                '//SE VA A APLICAR EL DESCUENTO A TODA LA LINEA
                If DBL_FILTRO(TXT_IMPORTE.Text) = 0 Then
                    MsgBox("LA SUMA DEL TOTAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                    TXT_IMPORTE.Focus()
                    TXT_AD.Text = ""
                    Exit Sub
                End If

                DBL_IMPORTE = 0
                ' The base for spreading is the sum of quantity × price over the real lines,
                ' before any discounts.
                For N As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                    DBL_IMPORTE += LNG_FILTRO(GRID_LINEAS.Rows(N).Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.Rows(N).Cells(5).Value)
                Next
            Else
                '//SE VA A APLICAR EL DESCUENTO A LA LINEA SELECCIONADA
                DBL_IMPORTE = LNG_FILTRO(GRID_LINEAS.CurrentRow.Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.CurrentRow.Cells(5).Value)

                If DBL_DESCUENTO > DBL_IMPORTE Then
                    MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DE LA LINEA", MsgBoxStyle.Exclamation, "ERROR")
                    TXT_AD.Focus()
                    TXT_AD.Text = ""
                    Exit Sub
                End If
            End If

            'SI EL DESCUENTO HECHO ES MAYOR QUE EL IMPORTE NO HAY NADA QUE HACER
            If DBL_DESCUENTO > DBL_IMPORTE Then
                MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DEL TICKET", MsgBoxStyle.Exclamation, "ERROR")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If

            'SI ES IGUAL LA DIFERENCIA SERA 0, POR LO QUE RECALCULA LOS PORCENTAJES
            'REGLA DE 3
            DBL_TOTAL = DBL_IMPORTE - DBL_DESCUENTO                                 'El total es igual al importe menos el descuento
            ' The amount becomes a percentage of the base. A discount of 30 on 200 gives 15, and a
            ' discount of 10 on one line of 2 × 25 gives 20.
            Dim DBL_PORCENTAJE As Double = DBL_DESCUENTO / DBL_IMPORTE * 100        'dividimos el descuento entre el importe multiplicado por 100
            '//enviamos el valor del porcentaje a la tabla
            If BLNDESCUENTOLINEA Then
                For N As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                    ' Every real line gets the same percentage, so each line loses its share in
                    ' proportion to its own amount.
                    GRID_LINEAS.Rows(N).Cells(7).Value = STR_FORMATO(DBL_PORCENTAJE.ToString, 4, 3)
                Next
            Else
                GRID_LINEAS.CurrentRow.Cells(7).Value = STR_FORMATO(DBL_PORCENTAJE.ToString, 4, 3)
            End If

            CALCULAR_TOTALES()

            TXT_AD.Text = ""
        End If
    End Sub

    '
    '//--------------------------------------------------------------
    '//                      DETALLE DEL CLIENTE
    '//--------------------------------------------------------------    
    '//
    Private Sub CMB_CLIENTE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CMB_CLIENTE.KeyDown
        ' F2 in the client combo opens a client search on the text typed so far.
        Dim blnOpcion As Boolean = True
        Select Case e.KeyCode
            Case Keys.F2
                Dim StrSQL As String = ""
                ' When the client-data flag is True, the True case is matched through blnOpcion
                ' and the phone, mobile and e-mail columns are masked. When it is False they are
                ' shown.
                Select Case BLN_SEG(INT_BLNSEG.DATOSCLIENTES)
                    Case False
                        StrSQL = " SELECT ID, AP AS NOMBRE, TELEFONO, MOVIL, EMAIL "
                    Case blnOpcion
                        StrSQL = " Select ID, AP As NOMBRE, '*******' AS TELEFONO, '*******' AS MOVIL, '*******' AS EMAIL "
                End Select

                ' Single quotes in the typed text are doubled so that the LIKE pattern remains one
                ' string literal.
                StrSQL += " FROM CS_CLIENTES WHERE ELIMINADO = 0 AND AP LIKE '%" & CMB_CLIENTE.Text.Replace("'", "''") & "%' AND ID_USUARIO = " & LID_LOGIN

                FRM_SELECCION.FICHA(StrSQL, "BUSCAR CLIENTE")
                Dim LID_NUEVO_ID As Long = FRM_SELECCION.ID_BUSCADO

                If LID_NUEVO_ID > 0 Then
                    Dim STR_CLIENTE As String = STR_SCALAR("SELECT AP FROM CS_CLIENTES WHERE ID = " & LID_NUEVO_ID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    ' The chosen ID is selected and the client's name is written into the combo
                    ' text.
                    CMB_CLIENTE.SelectedValue = LID_NUEVO_ID
                    CMB_CLIENTE.Text = STR_CLIENTE
                End If
        End Select
    End Sub

    Private Sub CMB_CLIENTE_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CMB_CLIENTE.MouseClick
        ' The Static variable remembers the previous click across calls. Its initial value marks
        ' that no click has happened yet.
        Static dteUltimoClick As System.DateTime = "01/01/1900"
        ' The first click ever only records the time.
        If dteUltimoClick.Date = "01/01/1900" Then
            dteUltimoClick = Date.Now
            Exit Sub
        End If

        '//SE TOMA COMO DOBLECLIC
        If Date.Now.AddMilliseconds(-500) < dteUltimoClick Then
            '//Dobleclick

            Dim LID_CLIENTE As Long = CLng(COMBO_FORMATO(CMB_CLIENTE))
            ' Only client IDs above 1 open the detail form.
            If LID_CLIENTE > 1 Then
                Dim FRM As New FRM_CLIENTES_DETALLE
                FRM.Ficha(MOD_VARIABLES.INT_ACCIONES.MODIFICAR, LID_CLIENTE)

                ' After the client form closes, the combo is refilled and the same client
                ' reselected. If it no longer shows, the first client is used instead.
                LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCION, True)
                CMB_CLIENTE.SelectedValue = LID_CLIENTE
                If CMB_CLIENTE.Text = "" Then CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
            End If
        End If

        ' The time is recorded after every click, so the next click is compared with this one.
        dteUltimoClick = Date.Now
    End Sub
    Private Sub ImprimirA4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirA4ToolStripMenuItem.Click
        If VALIDAR_CONTROLES() Then
            ' The debt is validated and saved before printing, so the report reads the stored row
            ' for LID_LOCAL.
            If GUARDAR() Then
                INT_ACCION = INT_ACCIONES.MODIFICAR

                ' The report is filtered to the current debt's ID.
                FRM_REPORTS.Ficha("ENTREGA_A4.RPT", "{CS_REPORT_ENTREGA.ID} = " & LID_LOCAL)

            End If
        End If
    End Sub

    Private Sub ImprimirTicketToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirTicketToolStripMenuItem.Click
        If VALIDAR_CONTROLES() Then
            ' As with the A4 print, the debt is saved first, and the ticket printout is then built
            ' from the stored debt.
            If GUARDAR() Then
                INT_ACCION = INT_ACCIONES.MODIFICAR
                IMPRIMIR_TICKET("IMPAGO", LID_LOCAL)
            End If
        End If
    End Sub

    Private Sub GRID_LINEAS_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GRID_LINEAS.DataError
        ' Grid data errors, such as a value missing from a combo column, are suppressed instead of
        ' raising an exception dialog.
        e.ThrowException = False
    End Sub

End Class
