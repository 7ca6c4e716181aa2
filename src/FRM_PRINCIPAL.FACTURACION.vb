Partial Public Class FRM_PRINCIPAL
    Inherits System.Windows.Forms.Form

#Region "GRID DE LINEAS DE FACTURACION"
    ''' <summary>
    ''' Runs each time a grid cell opens a TextBox editor. The grid reuses one editing TextBox
    ''' across columns, so column 2 turns on autocomplete from LISTA_REFERENCIAS and every other
    ''' column has it switched off again. Without the switch-off, the suggestions from column 2
    ''' would stay on the other columns.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing

        'Autocompletado

        If TypeOf e.Control Is TextBox Then
            Dim TXTS As TextBox = CType(e.Control, TextBox)
            ' Column 2 is the one saved as COD_REFERENCIA by the GUARDAR_* functions.
            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                TXTS.AutoCompleteCustomSource = LISTA_REFERENCIAS
                TXTS.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                TXTS.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else
                ' This branch resets the settings that column 2 may have left on the shared
                ' editor.
                TXTS.AutoCompleteCustomSource = Nothing
                TXTS.AutoCompleteMode = AutoCompleteMode.None
                TXTS.AutoCompleteSource = AutoCompleteSource.None
            End If

            'VALIDA DECIMALES

            RemoveHandler TXTS.KeyPress, AddressOf VALIDAR_KEYPRESS
            ' Each handler is removed just before it is added. Because the editor is reused,
            ' adding it again without removing it first would stack copies, and every key would be
            ' validated once per copy.
            AddHandler TXTS.KeyPress, AddressOf VALIDAR_KEYPRESS
            RemoveHandler TXTS.KeyDown, AddressOf VALIDAR_KEYDOWN
            AddHandler TXTS.KeyDown, AddressOf VALIDAR_KEYDOWN

        End If

    End Sub

    ''' <summary>
    ''' Acts only on F2 while column 3, the description column, is being edited. The typed text is
    ''' searched in CS_REFERENCIAS by description or brand through FRM_SELECCION. The chosen
    ''' reference is then loaded through the web service into the current row, stock warnings are
    ''' checked, and totals are recalculated.
    ''' </summary>
    Private Sub VALIDAR_KEYDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If GRID_LINEAS.CurrentCell.ColumnIndex = 3 Then
            Select Case e.KeyCode

                Case Keys.F2

                    'BUSCAMOS LA ID Y CARGAMOS LOS DATOS DE LA REFERENCIA
                    Dim LID_REFERENCIA As Long
                    Dim LID_IVA As Long
                    Dim DBL_PVP As Double
                    Dim STR_QUERY As String = Nothing
                    Dim STR_VALOR As String
                    ' Ending the edit commits the typed text to the cell. Without it, the "Nombre"
                    ' value read next would still be the value from before the edit.
                    GRID_LINEAS.EndEdit()

                    'PRIMERO VALIDAMOS SI HE ESCRITO ALGO
                    If GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Exit Sub
                    ' Quotes are doubled so the text can sit inside the LIKE literals below.
                    STR_VALOR = GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value.ToString().Replace("'", "''")

                    ' Only undeleted references of this user are listed. A match on either
                    ' DESCRIPCION or MARCA is enough.
                    STR_QUERY = "Select ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 And ID_USUARIO = " & LID_LOGIN
                    STR_QUERY = STR_QUERY & " And (DESCRIPCION Like '%" & STR_VALOR & "%' OR MARCA LIKE '%" & STR_VALOR & "%')"

                    FRM_SELECCION.FICHA(STR_QUERY, "BUSCAR REFERENCIA")

                    ' Only a positive ID continues. Any other value leaves the row as it was.
                    LID_REFERENCIA = FRM_SELECCION.ID_BUSCADO

                    If LID_REFERENCIA > 0 Then

                        'Obtenemos el iva por defecto de la referencia buscada
                        STR_QUERY = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA

                        ' When LID_GRUPO is positive and BLN_REFERENCIAS is True, references are
                        ' scoped by group; otherwise they are scoped by user. The detail query
                        ' below applies the same rule.
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_QUERY = STR_QUERY & " AND ID_GRUPO = " & LID_GRUPO
                        Else : STR_QUERY = STR_QUERY & " AND ID_USUARIO = " & LID_LOGIN
                        End If

                        LID_IVA = LNG_SCALAR(STR_QUERY, "", "")

                        DBL_PVP = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA)

                        ' The reference ID is written before the service call, so it stays in the
                        ' row even when loading the details fails.
                        GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_REFERENCIA

                        If LID_REFERENCIA > 0 Then

                            Dim WS_SERVICES As SoldaVioWs.Services = Nothing

                            Try

                                ' The LEFT JOIN still returns the reference when it has no
                                ' matching VAT rate, and IVA then reads as empty text. IVA is the
                                ' rate's DESCRIPCION, the same text the GUARDAR_* functions later
                                ' match to turn it back into an ID.
                                STR_QUERY = " SELECT A.ID, A.ID_USUARIO, A.ID_GRUPO, A.CODIGO, A.DESCRIPCION, A.PVP, B.DESCRIPCION AS IVA, A.PRODUCTO, A.SSEG "
                                STR_QUERY = STR_QUERY & " FROM TBL_REFERENCIAS A "
                                STR_QUERY = STR_QUERY & " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.ID_USUARIO = B.ID_USUARIO AND A.IVA = B.ID "
                                STR_QUERY = STR_QUERY & " WHERE A.ELIMINADO = 0 AND A.ID = " & LID_REFERENCIA

                                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                    STR_QUERY = STR_QUERY & " AND A.ID_GRUPO = " & LID_GRUPO
                                Else : STR_QUERY = STR_QUERY & " AND A.ID_USUARIO = " & LID_LOGIN
                                End If

                                ' This query goes through the web service at STR_SERVIDOR, sending
                                ' STR_TOKEN and STR_BD, and the result comes back as a DataTable.
                                WS_SERVICES = New SoldaVioWs.Services
                                WS_SERVICES.Url = STR_SERVIDOR & "/Services.asmx"

                                Dim DT As DataTable = WS_SERVICES.DB_DATATABLE(STR_QUERY, STR_TOKEN, STR_BD)
                                Dim DR As DataTableReader = DT.CreateDataReader

                                ' Each row read overwrites the current grid row. Choosing a
                                ' reference also resets quantity to 1, discount to 0 and employee
                                ' to LID_EMPLEADO, even if other values were typed there.
                                While DR.Read()

                                    GRID_LINEAS.Item("ID_REFERENCIA", GRID_LINEAS.CurrentRow.Index).Value = LID_REFERENCIA
                                    GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = DR("CODIGO").ToString
                                    GRID_LINEAS.Item("NOMBRE", GRID_LINEAS.CurrentRow.Index).Value = DR("DESCRIPCION").ToString
                                    GRID_LINEAS.Item("PRECIO", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(DR("PVP").ToString, 3, 2)
                                    GRID_LINEAS.Item("IVA", GRID_LINEAS.CurrentRow.Index).Value = DR("IVA").ToString

                                    GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
                                    GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
                                    GRID_LINEAS.Item("empleado", GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString

                                    'PRODUCTOS REFERENCIA STOCK

                                    Try

                                        ' Stock warnings apply only when PRODUCTO is 1 and SSEG is
                                        ' positive. Any error inside this check is swallowed, so
                                        ' the row stays filled either way.
                                        Dim LID_PRODUCTO As Long = LNG_FILTRO(DR("PRODUCTO").ToString)
                                        Dim LID_SSEG As Long = LNG_FILTRO(DR("SSEG").ToString)

                                        If LID_PRODUCTO = 1 And LID_SSEG > 0 Then

                                            Dim DBL_STOCK As Double = DBL_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & LID_REFERENCIA & " AND ID_USUARIO = " & LID_LOGIN)

                                            Dim LID_UNIDADES As Long = 0

                                            ' Quantities in column 4 are added up for every line
                                            ' whose column 1 holds this reference, including the
                                            ' current row, which now has 1. The last grid row is
                                            ' left out, as in the save loops.
                                            For f As Integer = 0 To GRID_LINEAS.Rows.Count - 2

                                                ' Empty cells get "" so the ToString call on the
                                                ' next line never runs on Nothing.
                                                If GRID_LINEAS.Rows(f).Cells(1).Value Is Nothing Then GRID_LINEAS.Rows(f).Cells(1).Value = ""

                                                'ASIGNAMOS LAS UNIDADES TOTALES PARA ESTE REFERENCIA

                                                If LNG_FILTRO(GRID_LINEAS(1, f).Value.ToString) = LID_REFERENCIA Then
                                                    LID_UNIDADES = LID_UNIDADES + LNG_FILTRO(GRID_LINEAS(4, f).Value.ToString)
                                                End If

                                            Next

                                            'SI EL STOCK ES IGUAL O INFERIOR AL SSEG. ENVIAMOS EL CORRESPONDIENTE MENSAJE

                                            If DBL_STOCK - LID_UNIDADES = LID_SSEG Then

                                                ' For example, with stock 10, SSEG 3 and lines of 5
                                                ' and 2 units, 10 - 7 = 3 equals SSEG, so this
                                                ' message appears.
                                                MsgBox("Atencion, el stock para este producto ha llegado al limite de seguridad establecido")

                                            ElseIf DBL_STOCK - LID_UNIDADES < LID_SSEG Then

                                                ' With one more unit in the example, 10 - 8 = 2 is
                                                ' below 3, so this message appears instead.
                                                MsgBox("Atencion, el stock para este producto está por debajo del limite de seguridad establecido")

                                            End If

                                        End If

                                    Catch ex As Exception

                                    End Try

                                End While

                                DR.Close()

                                WS_SERVICES.Dispose()
                                ' The reference is cleared after disposal so the Finally block
                                ' does not dispose the service a second time on success.
                                WS_SERVICES = Nothing

                            Catch ex As Exception

                                ' Any failure while loading ends here. The reference ID set
                                ' earlier stays in the row.
                                MsgBox("ERROR CARGANDO LOS DATOS DE LA REFERENCIA ...", MsgBoxStyle.Exclamation)

                            Finally

                                ' On the error path this is the only disposal; on success
                                ' WS_SERVICES is already Nothing.
                                If WS_SERVICES IsNot Nothing Then WS_SERVICES.Dispose()

                            End Try

                        End If

                        ' Totals are recalculated after any chosen reference, whether its details
                        ' loaded or not.
                        Call CALCULAR_TOTALES()

                    End If

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Filters keys by the column being edited. Setting KeyChar to Nothing discards the key.
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        'CANTIDAD
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then

            ' Quantity accepts digits, backspace and "-". The minus lets a negative quantity such
            ' as "-2" be typed.
            If Not (IsNumeric(e.KeyChar)) And e.KeyChar <> ControlChars.Back And e.KeyChar <> "-" Then e.KeyChar = Nothing
            If (e.KeyChar = "-") Then
                ' A minus is refused once the box holds any text, so it can only be the first
                ' character.
                Dim STR_LONGITUD As String = CType(sender, TextBox).Text
                If STR_LONGITUD.Length > 0 Then
                    e.KeyChar = Nothing
                End If
            End If

        End If

        'PRECIO o DESCUENTO
        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Or GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then

            '045 SI PONEN PUNTO CAMBIAR POR COMA
            If e.KeyChar = "." Then e.KeyChar = ","
            ' Price and discount accept digits, backspace, the comma and Chr(3), which is Ctrl+C,
            ' so copying still works.
            If Not (IsNumeric(e.KeyChar)) And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," And e.KeyChar <> Chr(3) Then e.KeyChar = Nothing
            If (e.KeyChar = ",") Then
                Dim STR_LONGITUD As String = CType(sender, TextBox).Text
                ' A comma is refused as the first character or when the text already has one, so
                ' "12,5" passes and ",5" or "1,2,3" do not.
                If STR_LONGITUD.Length = 0 Then e.KeyChar = Nothing
                If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = Nothing
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills defaults into empty cells of the current row, not the row index in e. Quantity gets 1,
    ''' discount 0, employee LID_EMPLEADO, price zero with SIMBOLO, and VAT the text of the default
    ''' rate. Cells that already hold a value keep it.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded

        'EL PARAMETRO DE ROWSAFTER LO SUSTITUYO POR EL CONTROL EN EL CODIGO DE LA ID
        'EN PPIO DE LINEA EN EL ESPACIO DE DESCRIPCION

        If GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub

        Dim STR_DESCRIPCION_IVA As String
        Dim STR_QUERY As String

        ' The default rate is stored as its DESCRIPCION text, because the save functions map that
        ' text back to a rate ID.
        STR_QUERY = "SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA_DEFECTO & " AND ID_USUARIO = " & LID_LOGIN
        STR_DESCRIPCION_IVA = STR_SCALAR(STR_QUERY, "", "")

        ' Rows whose ID cell already has a value get no defaults.
        If GRID_LINEAS.Item("ID", GRID_LINEAS.CurrentRow.Index).Value IsNot Nothing Then Exit Sub

        If GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then

            GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"

        End If

        If GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then

            GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"

        End If

        If GRID_LINEAS.Item("empleado", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then

            GRID_LINEAS.Item("empleado", GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString

        End If

        If GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then

            ' The default price uses a comma as the decimal sign, matching the key filter on that
            ' column.
            GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO

        End If

        If GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then

            GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_DESCRIPCION_IVA

        End If

    End Sub

    ''' <summary>
    ''' Any error from the recalculation is ignored, so removing rows never raises from here.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GRID_LINEAS.RowsRemoved

        Try

            Call CALCULAR_TOTALES()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Because a handler exists, even an empty one, the grid shows no default error dialog for bad
    ''' cell values.
    ''' </summary>
    Private Sub GRID_LINEAS_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GRID_LINEAS.DataError

        'PARA CONTROALR LAS FECHAS ERRONEAS EN EL GRID

    End Sub
#End Region

#Region "BOTON LIMPIAR CLIENTE"
    Private Sub CMD_LIMPIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_LIMPIAR.Click

        Call LIMPIAR()

    End Sub
#End Region

#Region "BOTON CLIENTE GENERICO"
    ''' <summary>
    ''' Setting SelectedValue raises CMB_CLIENTE_SelectedValueChanged. That handler's debt and
    ''' voucher counts exclude LID_PRIMER_CLIENTE, so no warnings appear for this client.
    ''' </summary>
    Private Sub CMD_CLIENTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE.Click

        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE

    End Sub
#End Region

#Region "BOTON FACTURAR"
    ''' <summary>
    ''' After validation, the drawer opens only when STR_CAJON and STR_TICKET_A4 are both 1. A
    ''' positive total goes through FRM_COBROS. RESULTADO 1 saves a paid invoice with the chosen
    ''' FPAGO, and RESULTADO 2 saves a debt through GUARDAR_ACUENTA. Any other result saves nothing
    ''' and keeps the ticket. The detail forms open the new record through LID_LOCAL, which the save
    ''' functions set.
    ''' </summary>
    Private Sub CMD_FACTURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_FACTURAR.Click

        If VALIDAR_CONTROLES() = False Then Exit Sub

        'ABRIR CAJON
        If LNG_FILTRO(STR_CAJON) = 1 And DBL_FILTRO(STR_TICKET_A4) = 1 Then RawPrinterHelper.OpenCashDrawer(STR_IMPRESORA)

        Dim DBL_TOTAL_FACTURA As Double = DBL_FILTRO(TXT_TOTAL.Text)

        If DBL_TOTAL_FACTURA > 0 Then

            FRM_COBROS.Ficha(INT_ACCIONES.AÑADIR, 0, DBL_TOTAL_FACTURA)

            Select Case FRM_COBROS.RESULTADO

                Case 1 'GUARDAR COMO PAGADO

                    If GUARDAR_FACTURA(0, FRM_COBROS.FPAGO) = True Then

                        If LNG_FILTRO(STR_IMPRIMIR_TICKET) = 1 And DBL_FILTRO(STR_TICKET_A4) = 1 Then

                            ' A STR_LINEAS value below 30 prints "FACTURA VENTA 27"; any other
                            ' value prints "FACTURA VENTA".
                            If STR_LINEAS < 30 Then
                                IMPRIMIR_TICKET("FACTURA VENTA 27", LID_LOCAL)
                            Else : IMPRIMIR_TICKET("FACTURA VENTA", LID_LOCAL)
                            End If

                        End If

                        'MOSTRAR FACTURA
                        If DBL_FILTRO(STR_MOSTRAR) = 1 Then FRM_FACTURAS_DETALLE.Ficha(INT_ACCIONES.MODIFICAR, LID_LOCAL)

                        ' The screen is cleared and the first client is selected again, which runs
                        ' the client change handler.
                        Call LIMPIAR()
                        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE

                    End If

                Case 2 'GUARDAR A CUENTA

                    If GUARDAR_ACUENTA() = True Then

                        ' When LID_ACTIVIDAD is 3 the debt opens in FRM_IMPAGADOS_DETALLE_OPTICA;
                        ' any other value uses FRM_IMPAGADOS_DETALLE.
                        Select Case LID_ACTIVIDAD

                            Case 3

                                FRM_IMPAGADOS_DETALLE_OPTICA.Ficha(INT_ACCIONES.MODIFICAR, LID_LOCAL)

                            Case Else

                                FRM_IMPAGADOS_DETALLE.Ficha(INT_ACCIONES.MODIFICAR, LID_LOCAL)

                        End Select

                        Call LIMPIAR()
                        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE

                    End If

            End Select

        Else

            ' A zero or negative total skips the payment dialog. The invoice is saved with
            ' FRM_COBROS.FPAGO as it stands and is always shown, whatever STR_MOSTRAR holds.
            If GUARDAR_FACTURA(0, FRM_COBROS.FPAGO) = True Then

                FRM_FACTURAS_DETALLE.Ficha(INT_ACCIONES.MODIFICAR, LID_LOCAL)

                Call LIMPIAR()
                CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE

            End If

        End If

    End Sub
#End Region

#Region "BOTON PRESUPUESTO"
    ''' <summary>
    ''' Unlike invoicing, a saved quote clears the screen without selecting the first client again.
    ''' </summary>
    Private Sub CMD_PRESUPUESTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PRESUPUESTO.Click

        If VALIDAR_CONTROLES() = False Then Exit Sub

        If GUARDAR_PRESUPUESTO() = True Then

            'MOSTRAR PRESUPUESTO
            FRM_PRESUPUESTOS_DETALLE.Ficha(INT_ACCIONES.MODIFICAR, LID_LOCAL)

            Call LIMPIAR()

        End If

    End Sub
#End Region

#Region "guardar FACTURA DE VENTA"
    ''' <summary>
    ''' Ends any pending edit and recalculates totals first, so the grid values and TXT_* boxes are
    ''' current before anything is saved. It then requires a client and at least one line. Every
    ''' line needs a description in column 3 and an employee in column 8.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean

        GRID_LINEAS.EndEdit()

        Call CALCULAR_TOTALES()

        Dim LID_TEMP As String
        LID_TEMP = COMBO_FORMATO(CMB_CLIENTE)

        If LID_TEMP = 0 Then

            MsgBox("EL CAMPO CLIENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")

            CMB_CLIENTE.Focus()

            Return False

        End If

        'CONTROLAR QUE LAS CAJAS NO ESTEN VACIAS
        If GRID_LINEAS.RowCount < 2 Then

            MsgBox("DEBE INTRODUCIR LINEAS EN LA FACTURA PARA PODER GUARDARLA... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")

            GRID_LINEAS.Focus()

            Return False

        End If

        For f As Integer = 0 To GRID_LINEAS.Rows.Count - 2

            ' Columns 1 and 2 get "" so the ToString calls in the GUARDAR_* functions never run on
            ' Nothing.
            If GRID_LINEAS.Rows(f).Cells(1).Value Is Nothing Then GRID_LINEAS.Rows(f).Cells(1).Value = ""
            If GRID_LINEAS.Rows(f).Cells(2).Value Is Nothing Then GRID_LINEAS.Rows(f).Cells(2).Value = ""

            If GRID_LINEAS.Rows(f).Cells(3).Value = "" Then

                MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")

                GRID_LINEAS.Focus()

                Return False

            End If

            If GRID_LINEAS.Rows(f).Cells(8).Value = "" Then

                MsgBox("SE HAN ENCONTRADO LINEAS SIN EMPLEADO ASIGNADO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")

                GRID_LINEAS.Focus()

                Return False

            End If

        Next

        Return True

    End Function

    ''' <summary>
    ''' Writes the header, totals, lines and points in that order. LID_LOCAL is set first and used
    ''' as ID_FACTURA for the child rows, and callers read it after a True result. Any failure after
    ''' the header calls DESHACER_FACTURA and returns False. By default DEUDA is 0 and FPAGO is 1.
    ''' </summary>
    Function GUARDAR_FACTURA(Optional LID_DEUDA As Long = 0, Optional LID_FPAGO As Long = 1) As Boolean

        Dim STR_QUERY As String = ""

        LID_LOCAL = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")

        Dim STR_NUMERO As String

        ' The number is taken only from undeleted rows of CS_FACTURAS_TICKET, passed to OBTENER_ID
        ' as a derived table, and padded the same way as quote numbers.
        STR_NUMERO = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("(SELECT * FROM CS_FACTURAS_TICKET WHERE ELIMINADO = 0) AS A", "NUMERO").ToString, 8)

        'COMPOSICION FACTURA - CABECERAS
        STR_QUERY = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
        STR_QUERY = STR_QUERY & " VALUES (" & LID_LOGIN & ","
        STR_QUERY = STR_QUERY & SQL_FORMATO(STR_NUMERO, 6, 2) & ","
        STR_QUERY = STR_QUERY & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
        STR_QUERY = STR_QUERY & SQL_FORMATO(Now.ToShortTimeString, 5, 2) & ","
        STR_QUERY = STR_QUERY & COMBO_FORMATO(CMB_CLIENTE) & ",2,"
        STR_QUERY = STR_QUERY & LID_FPAGO & ","
        STR_QUERY = STR_QUERY & LID_DEUDA & ",0)"

        If SQL_QUERY(STR_QUERY, "", "") = False Then

            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)

            Return False

        End If

        'COMPOSICION FACTURA - TOTALES
        STR_QUERY = "INSERT INTO TBL_FACTURAS_TOTALES (ID_FACTURA, ID_USUARIO, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        STR_QUERY = STR_QUERY & " VALUES (" & LID_LOCAL & "," & LID_LOGIN & ","
        STR_QUERY = STR_QUERY & SQL_FORMATO(TXT_SUMA.Text, 2, 2) & ","
        STR_QUERY = STR_QUERY & SQL_FORMATO(TXT_DTO.Text, 2, 2) & ","
        STR_QUERY = STR_QUERY & SQL_FORMATO(TXT_BASE_IMP.Text, 2, 2) & ","
        STR_QUERY = STR_QUERY & SQL_FORMATO(TXT_IVA.Text, 2, 2) & ","
        STR_QUERY = STR_QUERY & SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ")"

        If SQL_QUERY(STR_QUERY, "", "") = False Then

            ' A totals failure removes the header just written.
            DESHACER_FACTURA(LID_LOCAL)
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE LA FACTURA ...", MsgBoxStyle.Exclamation)

            Return False

        End If

        'COMPOSICION FACTURA - LINEAS
        For f As Integer = 0 To GRID_LINEAS.Rows.Count - 2

            'PREVIO DETERMINAMOS EL ID DEL IVA DEL ARTÍCULO
            Dim STR_DESCRIPCION_IVA As String = GRID_LINEAS.Item(6, f).Value.ToString

            ' The line's VAT text in column 6 is matched against this user's undeleted rates to
            ' get the ID that is stored.
            STR_QUERY = "SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND DESCRIPCION = " & SQL_FORMATO(STR_DESCRIPCION_IVA, 6, 2)
            Dim LID_IVA As Long = LNG_SCALAR(STR_QUERY, "", "")

            STR_QUERY = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
            STR_QUERY = STR_QUERY & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
            STR_QUERY = STR_QUERY & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
            STR_QUERY = STR_QUERY & SQL_FORMATO(GRID_LINEAS.Item(1, f).Value.ToString, 7, 2) & ","
            STR_QUERY = STR_QUERY & SQL_FORMATO(GRID_LINEAS.Item(2, f).Value.ToString, 6, 2) & ","
            STR_QUERY = STR_QUERY & SQL_FORMATO(GRID_LINEAS.Item(3, f).Value.ToString, 6, 2) & ","
            STR_QUERY = STR_QUERY & SQL_FORMATO(GRID_LINEAS.Item(4, f).Value.ToString, 2, 2) & ","
            STR_QUERY = STR_QUERY & SQL_FORMATO(GRID_LINEAS.Item(5, f).Value.ToString, 2, 2) & ","
            STR_QUERY = STR_QUERY & LID_IVA & ","
            STR_QUERY = STR_QUERY & SQL_FORMATO(GRID_LINEAS.Item(7, f).Value.ToString, 2, 3) & ","
            STR_QUERY = STR_QUERY & SQL_FORMATO(GRID_LINEAS.Item(8, f).Value.ToString, 7, 2) & ",0)"

            If SQL_QUERY(STR_QUERY, "", "") = False Then

                DESHACER_FACTURA(LID_LOCAL)
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)

                Return False

            End If

        Next

        ' Points are saved last. If they fail, the whole invoice is undone.
        If GUARDAR_PUNTOS() = False Then DESHACER_FACTURA(LID_LOCAL) : Return False

        Return True

    End Function

    'FUNCIONES AUXILIARES DE GUARDADO

    Private Function GUARDAR_PUNTOS() As Boolean

        'CALULAMOS YA LOS PUNTOS GANADOS
        '1. TENER EN CUENTA SI EL GRUPO ESTA HABILITADO PARA MARKETING
        '2. TENER EN CUENTA QUE EL CLIENTE NO SEA GENÉRICO
        '3. TENER EN CUENTA QUE EL IMPORTE SEA MAYOR DE 0 (PAN GRATIS)
        Dim LID_CLIENTE As Long = COMBO_FORMATO(CMB_CLIENTE)
        ' A client qualifies only when its PUNTOS value is nonzero.
        Dim BLN_CLIENTE_PUNTOS As Boolean = LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES WHERE ID = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "") <> 0
        Dim DBL_IMPORTE As Double = DBL_FILTRO(TXT_TOTAL.Text)

        ' Each skip returns True, so the invoice still counts as saved with no points row.
        If BLN_PUNTOS = False Or BLN_CLIENTE_PUNTOS = False Or DBL_IMPORTE <= 0 Then Return True

        'COMO ESTAMOS EN LA TPV DONDE LOS PRECIOS SON FINALES, PARA DEDUCIR LOS PUNTOS
        'DIVIDIMOS EL IMPORTE ENTRE LOS EUROS Y MULTIPLICAMOS POR LOS PUNTOS

        Dim DBL_PUNTOS_EUROS As Double = DBL_SCALAR("SELECT EUROS FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN)
        Dim LID_PUNTOS_MARKETING As Long = LNG_SCALAR("SELECT PUNTOS FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN, "", "")

        ' Zero in either setting disables points, and this check also keeps the division below
        ' from using a zero divisor.
        If DBL_PUNTOS_EUROS = 0 Or LID_PUNTOS_MARKETING = 0 Then Return True

        ' For example, a total of 47.5 with EUROS 10 and PUNTOS 1 gives 4.75 before LNG_FILTRO
        ' makes it a whole number.
        Dim LID_PUNTOS As Long = LNG_FILTRO((DBL_IMPORTE / DBL_PUNTOS_EUROS) * LID_PUNTOS_MARKETING)

        ' A result of zero writes no points row.
        If LID_PUNTOS = 0 Then Return True

        ' The points row points at the new invoice through LID_LOCAL. CANJEO starts at 0, the
        ' value the points total in CMB_CLIENTE_SelectedValueChanged filters on.
        Dim STR_QUERY As String = "INSERT INTO TBL_CLIENTES_PUNTOS (ID_USUARIO, ID_FACTURA, FECHA, PUNTOS, PUNTOS_USADOS, USADOS, CANJEO, ELIMINADO) VALUES ("
        STR_QUERY = STR_QUERY & LID_LOGIN & "," & LID_LOCAL & "," & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
        STR_QUERY = STR_QUERY & LID_PUNTOS & ",0,0,0,0)"

        If SQL_QUERY(STR_QUERY, "", "") = False Then

            ' After this message, GUARDAR_FACTURA undoes the invoice.
            MsgBox("ERROR AÑADIENDO LINEA DE PUNTOS")
            Return False

        End If

        Return True

    End Function

#End Region

End Class
