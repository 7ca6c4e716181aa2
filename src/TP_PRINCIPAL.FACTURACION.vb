Partial Public Class TP_PRINCIPAL
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Handles the end of an edit by the column index of the edited cell. Column 2 (reference code)
    ''' looks up the reference and fills the row, column 4 fixes the quantity, column 5 reformats
    ''' the price and column 7 reformats the discount. Each branch then calls CALCULAR_TOTALES so
    ''' the totals follow the edit. These indices match the positions that GUARDAR_FACTURA writes: 1
    ''' id_referencia, 2 code, 3 description, 4 quantity, 5 price, 6 IVA description, 7 discount and
    ''' 8 employee. Moving grid columns would break all of these places.
    ''' </summary>
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit
        Dim STR_SQL As String = ""
        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            Dim STR_REF As String = GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value
            ' An empty cell leaves the row as it was and skips the totals recalculation.
            If STR_REF Is Nothing Then Exit Sub
            ' The stored code is compared through UPPER(CODIGO), and only references with
            ' ELIMINADO = 0 can match. The typed text goes through SQL_FORMATO before it is
            ' appended.
            STR_SQL = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND UPPER(CODIGO) = " & SQL_FORMATO(STR_REF, 6, 2)
            ' Scope rule for references: if the user is in a group (LID_GRUPO > 0) and
            ' BLN_REFERENCIAS is set, the group's references are used, otherwise only the user's
            ' own. The detail query below and VALIDAR_KEYDOWN repeat the same rule, so all three
            ' must change together.
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
            End If
            ' An id of 0 is taken to mean that no reference matched the code.
            Dim LID_REF As Int64 = LNG_SCALAR(STR_SQL, "", "").ToString.ToUpper
            If LID_REF = 0 Then
                ' An unknown code is cleared from the cell so it is not kept on the line, and the
                ' sub exits before the totals are recalculated.
                GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
                Exit Sub
            End If

            ' The detail query gets code, description, PVP and the IVA description. The LEFT JOIN
            ' matches the IVA type on both user and id, so a reference with no matching IVA type
            ' still returns a row, with empty IVA text.
            Try
                STR_SQL = " SELECT A.ID, A.ID_USUARIO, A.ID_GRUPO, A.CODIGO, A.DESCRIPCION, A.PVP, B.DESCRIPCION AS IVA "
                STR_SQL += " FROM TBL_REFERENCIAS A "
                STR_SQL += " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.ID_USUARIO = B.ID_USUARIO AND A.IVA = B.ID "
                STR_SQL += " WHERE A.ELIMINADO = 0 AND A.ID = " & LID_REF
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL += " AND A.ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL += " AND A.ID_USUARIO = " & LID_LOGIN
                End If
                Dim objDT11 As New SoldaVioWs.Services
                ' The service URL is built from STR_SERVIDOR on each lookup, and the query runs
                ' remotely with STR_TOKEN and STR_BD.
                objDT11.Url = STR_SERVIDOR & "/Services.asmx"
                Dim dataTable11 As DataTable = objDT11.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                Dim objDRT11 As DataTableReader = dataTable11.CreateDataReader
                ' Every row read overwrites the current grid row, so if the query ever returned
                ' more than one row, the last one would stay.
                While objDRT11.Read
                    GRID_LINEAS("ID_REFERENCIA", GRID_LINEAS.CurrentRow.Index).Value = LID_REF
                    GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = objDRT11.Item("CODIGO").ToString
                    GRID_LINEAS("NOMBRE", GRID_LINEAS.CurrentRow.Index).Value = objDRT11.Item("DESCRIPCION").ToString
                    ' PVP is formatted with the same STR_FORMATO arguments (3, 2) used when the
                    ' price cell is edited directly, so both paths give the same text.
                    GRID_LINEAS("PRECIO", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(objDRT11.Item("PVP").ToString, 3, 2)
                    GRID_LINEAS("IVA", GRID_LINEAS.CurrentRow.Index).Value = objDRT11.Item("IVA").ToString
                End While
                objDRT11.Close()
                objDT11.Dispose()
                objDT11 = Nothing
            Catch ex As Exception
                ' On a failed fetch only the code cell is cleared, and the other cells keep their
                ' earlier content. Exit Sub skips the totals.
                GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
                MsgBox("ERROR OBTENIENDO LOS DATOS DE LA REFERENCIA ... " & ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
            CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            ' The cell is compared as text, so the spellings "", "0" and "00" are reset to "1".
            ' For example, typing 0 gives a quantity of 1.
            If GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "" Or GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0" Or GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00" Then
                GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            End If
            CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            ' An empty price gets the same "0,00 " plus SIMBOLO default that GRID_LINEAS_RowsAdded
            ' puts on new lines.
            If GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
            Else
                GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value, 3, 2)
            End If
            CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            If GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            Else
                ' The discount is formatted with the arguments (2, 3), the same pair
                ' GUARDAR_FACTURA uses when it saves DESCUENTO.
                GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value, 2, 3)
            End If
            CALCULAR_TOTALES()
        End If
    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox editing control across cells. Autocomplete from
    ''' LISTA_REFERENCIAS is therefore switched on for column 2 and switched off explicitly for the
    ''' others, or reference suggestions would appear in quantity or price cells.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim TXT_CELDA = DirectCast(e.Control, TextBox)

            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                TXT_CELDA.AutoCompleteCustomSource = LISTA_REFERENCIAS
                TXT_CELDA.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                TXT_CELDA.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else
                TXT_CELDA.AutoCompleteCustomSource = Nothing
                TXT_CELDA.AutoCompleteMode = AutoCompleteMode.None
                TXT_CELDA.AutoCompleteSource = AutoCompleteSource.None
            End If

            ' Because the same TextBox comes back on every edit, each handler is removed before it
            ' is added, which keeps exactly one subscription. The removal works with a new
            ' delegate because delegates to the same method on the same instance compare equal.
            RemoveHandler TXT_CELDA.KeyPress, New KeyPressEventHandler(AddressOf VALIDAR_KEYPRESS)
            AddHandler TXT_CELDA.KeyPress, New KeyPressEventHandler(AddressOf VALIDAR_KEYPRESS)

            RemoveHandler TXT_CELDA.KeyDown, New KeyEventHandler(AddressOf VALIDAR_KEYDOWN)
            AddHandler TXT_CELDA.KeyDown, New KeyEventHandler(AddressOf VALIDAR_KEYDOWN)
        End If
    End Sub

    ''' <summary>
    ''' F2 in the description column (3) searches references by the typed text. The flow is: commit
    ''' the edit, list matches in FRM_SELECCION, read the chosen id, then fill the whole row from
    ''' TBL_REFERENCIAS.
    ''' </summary>
    Private Sub VALIDAR_KEYDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If GRID_LINEAS.CurrentCell.ColumnIndex = 3 Then
            Select Case e.KeyCode
                Case Keys.F2
                    ' EndEdit commits the text being typed into the cell value so it can be read
                    ' just below.
                    GRID_LINEAS.EndEdit()
                    If GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Exit Sub
                    ' Single quotes are doubled so the text fits inside the quoted LIKE patterns.
                    ' For example, O'Neil becomes O''Neil.
                    Dim STR_NOMBRE As String = GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value.ToString.Replace("'", "''")
                    ' The search list matches description or brand anywhere in the text, and it is
                    ' filtered by LID_LOGIN alone.
                    Dim STR_SQL As String = "SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
                    STR_SQL += " AND (DESCRIPCION LIKE '%" & STR_NOMBRE & "%' OR MARCA LIKE '%" & STR_NOMBRE & "%')"
                    FRM_SELECCION.FICHA(STR_SQL, "BUSCAR REFERENCIA")
                    ' The chosen id is read from FRM_SELECCION.ID_BUSCADO after FICHA returns. A
                    ' value of 0 or less leaves the row untouched.
                    Dim LID_REF As Int64 = FRM_SELECCION.ID_BUSCADO
                    If LID_REF > 0 Then
                        STR_SQL = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_REF
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        Dim LID_IVA As Int64 = LNG_SCALAR(STR_SQL, "", "")
                        Dim DBL_IVA As Double = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA)
                        ' The previous id_referencia is kept so the catch block can put it back if
                        ' the detail fetch fails.
                        Dim OBJ_REF_ANTERIOR As Object = GRID_LINEAS("id_referencia", GRID_LINEAS.CurrentRow.Index).Value
                        GRID_LINEAS("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_REF
                        If LID_REF > 0 Then

                            Try
                                STR_SQL = " SELECT A.ID, A.ID_USUARIO, A.ID_GRUPO, A.CODIGO, A.DESCRIPCION, A.PVP, B.DESCRIPCION AS IVA "
                                STR_SQL += " FROM TBL_REFERENCIAS A "
                                STR_SQL += " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.ID_USUARIO = B.ID_USUARIO AND A.IVA = B.ID "
                                STR_SQL += " WHERE A.ELIMINADO = 0 AND A.ID = " & LID_REF
                                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                    STR_SQL += " AND A.ID_GRUPO = " & LID_GRUPO
                                Else
                                    STR_SQL += " AND A.ID_USUARIO = " & LID_LOGIN
                                End If
                                Dim objDT11 As New SoldaVioWs.Services
                                objDT11.Url = STR_SERVIDOR & "/Services.asmx"
                                Dim dataTable11 As DataTable = objDT11.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                                Dim objDRT11 As DataTableReader = dataTable11.CreateDataReader
                                While objDRT11.Read
                                    ' Unlike the column 2 path, this fill also resets quantity to
                                    ' "1", discount to "0" and employee to LID_EMPLEADO, so a
                                    ' search replaces the whole line.
                                    GRID_LINEAS("ID_REFERENCIA", GRID_LINEAS.CurrentRow.Index).Value = LID_REF
                                    GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = objDRT11.Item("CODIGO").ToString
                                    GRID_LINEAS("NOMBRE", GRID_LINEAS.CurrentRow.Index).Value = objDRT11.Item("DESCRIPCION").ToString
                                    GRID_LINEAS("PRECIO", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(objDRT11.Item("PVP").ToString, 3, 2)
                                    GRID_LINEAS("IVA", GRID_LINEAS.CurrentRow.Index).Value = objDRT11.Item("IVA").ToString
                                    GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
                                    GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
                                    GRID_LINEAS("empleado", GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString
                                End While
                                objDRT11.Close()
                                objDT11.Dispose()
                                objDT11 = Nothing
                            Catch ex As Exception
                                GRID_LINEAS("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = OBJ_REF_ANTERIOR
                                MsgBox("ERROR OBTENIENDO LOS DATOS DE LA REFERENCIA ... " & ex.Message, MsgBoxStyle.Exclamation)
                                Exit Sub
                            End Try

                        End If
                        ' Totals are recalculated only after a successful fill, because the catch
                        ' block exits first.
                        CALCULAR_TOTALES()
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Filters keystrokes in the editing TextBox. Setting KeyChar to "" drops the key. Column 4
    ''' allows digits, backspace (8) and "-" only while the box is empty. For example, after typing
    ''' 5 a minus sign is dropped.
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            If Not IsNumeric(e.KeyChar) And Not Asc(e.KeyChar) = 8 And e.KeyChar <> "-" Then
                e.KeyChar = ""
            End If
            If e.KeyChar = "-" Then
                If DirectCast(sender, TextBox).Text.Length > 0 Then
                    e.KeyChar = ""
                End If
            End If
        End If
        ' In price and discount cells "." is turned into "," so the keypad point gives the comma
        ' decimal separator. Digits, backspace, comma and character 3 (Ctrl+C) pass, and anything
        ' else is dropped.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Or GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            If e.KeyChar = "." Then
                e.KeyChar = ","
            End If
            If Not IsNumeric(e.KeyChar) And Not Asc(e.KeyChar) = 8 And e.KeyChar <> "," And Not Asc(e.KeyChar) = 3 Then
                e.KeyChar = ""
            End If
            ' A comma is dropped as the first character or when one is already present. For
            ' example, "12" then "," gives "12,", but a second comma after "12,5" is dropped.
            If e.KeyChar = "," Then
                If DirectCast(sender, TextBox).Text.Length = 0 Then
                    e.KeyChar = ""
                End If
                If InStr(DirectCast(sender, TextBox).Text, e.KeyChar) > 0 Then
                    e.KeyChar = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills defaults on the current row when rows are added. The default IVA description is looked
    ''' up from LID_IVA_DEFECTO for the current user. A row whose ID cell has a value is left alone,
    ''' and only cells that are still Nothing are filled.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded
        If GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub
        Dim STR_IVA As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA_DEFECTO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        If GRID_LINEAS("ID", GRID_LINEAS.CurrentRow.Index).Value IsNot Nothing Then Exit Sub
        If GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
        End If
        If GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
        End If
        If GRID_LINEAS("empleado", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS("empleado", GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString
        End If
        If GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
        End If
        If GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA
        End If
    End Sub

    Private Sub GRID_LINEAS_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GRID_LINEAS.RowsRemoved
        Try
            ' Any exception from CALCULAR_TOTALES is ignored here, so removing a row never raises
            ' an error.
            CALCULAR_TOTALES()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GRID_LINEAS_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GRID_LINEAS.DataError
        ' Because this handler exists, the grid does not show its default error dialog. The failed
        ' operation is cancelled without any message.
        e.Cancel = True
    End Sub

    Private Sub CMD_LIMPIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_LIMPIAR.Click
        LIMPIAR()
    End Sub

    Private Sub CMD_CLIENTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE.Click
        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
    End Sub

    Private Sub CMD_FACTURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_FACTURAR.Click
        ' Checks the document first. VALIDAR_CONTROLES also commits the edit and recalculates
        ' TXT_TOTAL, which is read below.
        If VALIDAR_CONTROLES() = False Then Exit Sub

        '-------------------------------------------------------------------------
        ' Config. de cajon antes de emitir el ticket
        '-------------------------------------------------------------------------
        If LNG_FILTRO(STR_CAJON) = 1 And DBL_FILTRO(STR_TICKET_A4) = 1 Then
            ' The drawer opens before the payment dialog when the STR_CAJON and STR_TICKET_A4
            ' settings are both 1, so it opens even if payment is then abandoned.
            RawPrinterHelper.OpenCashDrawer(STR_IMPRESORA)
        End If

        ' A total of 0 or less skips FRM_COBROS and goes straight to saving the invoice in the
        ' Else branch.
        Dim DBL_IMPORTE As Double = DBL_FILTRO(TXT_TOTAL.Text)
        If DBL_IMPORTE > 0 Then
            FRM_COBROS.Ficha(2, 0, DBL_IMPORTE)
            ' Result 1 saves a paid invoice with the payment form chosen in FRM_COBROS. Result 2
            ' saves it as on account. Any other result saves nothing and leaves the tab open.
            Select Case FRM_COBROS.RESULTADO
                Case 1
                    If GUARDAR_FACTURA(, FRM_COBROS.FPAGO) = True Then
                        If LNG_FILTRO(STR_IMPRIMIR_TICKET) = 1 And DBL_FILTRO(STR_TICKET_A4) = 1 Then
                            ' Chooses between the two print layouts by comparing STR_LINEAS with
                            ' 30. LID_LOCAL holds the invoice id that GUARDAR_FACTURA has just
                            ' set.
                            If STR_LINEAS < 30 Then
                                IMPRIMIR_TICKET("FACTURA VENTA 27", LID_LOCAL)
                            Else
                                IMPRIMIR_TICKET("FACTURA VENTA", LID_LOCAL)
                            End If
                        End If
                        ' The invoice detail opens only when STR_MOSTRAR is 1, but the tab is
                        ' closed after every successful save.
                        If DBL_FILTRO(STR_MOSTRAR) = 1 Then FRM_FACTURAS_DETALLE.Ficha(1, LID_LOCAL)
                        FRM_PRINCIPAL.ELIMINAR_PESTAÑA()
                    End If
                Case 2
                    If GUARDAR_ACUENTA() = True Then
                        ' Activity 3 opens the optics version of the unpaid-detail form, and every
                        ' other activity opens the general one.
                        Select Case LID_ACTIVIDAD
                            Case 3
                                FRM_IMPAGADOS_DETALLE_OPTICA.Ficha(1, LID_LOCAL)
                            Case Else
                                FRM_IMPAGADOS_DETALLE.Ficha(1, LID_LOCAL)
                        End Select
                        FRM_PRINCIPAL.ELIMINAR_PESTAÑA()
                    End If
            End Select
        Else
            ' With a zero or negative total there is no ticket printing. FRM_COBROS.FPAGO is
            ' passed as it already stands, and the detail form always opens.
            If GUARDAR_FACTURA(, FRM_COBROS.FPAGO) = True Then
                FRM_FACTURAS_DETALLE.Ficha(1, LID_LOCAL)
                FRM_PRINCIPAL.ELIMINAR_PESTAÑA()
            End If
        End If

    End Sub

    Private Sub CMD_PRESUPUESTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PRESUPUESTO.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        ' Budgets follow the same checks, then open the budget detail for LID_LOCAL and close the
        ' tab.
        If GUARDAR_PRESUPUESTO() = True Then
            FRM_PRESUPUESTOS_DETALLE.Ficha(1, LID_LOCAL)
            FRM_PRINCIPAL.ELIMINAR_PESTAÑA()
        End If
    End Sub

    Private Function VALIDAR_CONTROLES() As Boolean
        ' Committing the edit and recalculating first makes the checks and the caller's totals use
        ' the last typed values.
        GRID_LINEAS.EndEdit()
        CALCULAR_TOTALES()

        If COMBO_FORMATO(CMB_CLIENTE) = 0 Then
            MsgBox("EL CAMPO CLIENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CMB_CLIENTE.Focus()
            Return False
        End If
        ' The last grid row is treated as the empty new row, which is why this check needs at
        ' least 2 rows and the loop below stops at Count - 2.
        If GRID_LINEAS.RowCount < 2 Then
            MsgBox("DEBE INTRODUCIR LINEAS EN LA FACTURA PARA PODER GUARDARLA... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            GRID_LINEAS.Focus()
            Return False
        End If
        For FILA As Integer = 0 To GRID_LINEAS.Rows.Count - 2
            ' Null id and code cells become "" so the ToString calls in GUARDAR_FACTURA do not
            ' meet Nothing.
            If GRID_LINEAS.Rows.Item(FILA).Cells(1).Value Is Nothing Then
                GRID_LINEAS.Rows.Item(FILA).Cells(1).Value = ""
            End If
            If GRID_LINEAS.Rows.Item(FILA).Cells(2).Value Is Nothing Then
                GRID_LINEAS.Rows.Item(FILA).Cells(2).Value = ""
            End If
            ' Nothing compares equal to "" here, so a missing description or employee also fails
            ' the check.
            If GRID_LINEAS.Rows.Item(FILA).Cells(3).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If
            If GRID_LINEAS.Rows.Item(FILA).Cells(8).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS SIN EMPLEADO ASIGNADO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Writes the header, then totals, then lines, then points. After the header exists, any
    ''' failure calls DESHACER_FACTURA before returning False. A header failure returns without undo
    ''' because nothing was written. LID_LOCAL is a shared field set here and read afterwards by the
    ''' callers for printing and detail forms.
    ''' </summary>
    Function GUARDAR_FACTURA(Optional ByVal LID_DEUDA As Int64 = 0, Optional ByVal LID_FPAGO As Int64 = 1) As Boolean
        Dim STR_SQL As String = ""

        '-------------------------------------------------------------------------
        ' Archivamos los datos de la cabecera
        '-------------------------------------------------------------------------
        LID_LOCAL = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")
        ' The next NUMERO comes from non-deleted CS_FACTURAS_TICKET rows and is left-padded to 8
        ' characters. For example, 123 becomes "00000123".
        Dim LID_NUMERO As String = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("(SELECT * FROM CS_FACTURAS_TICKET WHERE ELIMINADO = 0) AS A", "NUMERO").ToString, 8)
        STR_SQL = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
        STR_SQL += " VALUES (" & LID_LOGIN & ","
        STR_SQL += SQL_FORMATO(LID_NUMERO, 6, 2) & ","
        ' Date and time come from the local clock when the invoice is saved.
        STR_SQL += SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
        STR_SQL += SQL_FORMATO(Now.ToShortTimeString, 5, 2) & ","
        ' TIPO is written as the constant 2. DEUDA defaults to 0 unless the caller passes one.
        STR_SQL += COMBO_FORMATO(CMB_CLIENTE) & ",2," & LID_FPAGO & "," & LID_DEUDA & ",0)"
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        '-------------------------------------------------------------------------
        ' Archivamos los datos del pié
        '-------------------------------------------------------------------------
        STR_SQL = "INSERT INTO TBL_FACTURAS_TOTALES (ID_FACTURA, ID_USUARIO, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        ' The totals come from the text boxes filled by CALCULAR_TOTALES, so VALIDAR_CONTROLES
        ' must have run first.
        STR_SQL += " VALUES (" & LID_LOCAL & "," & LID_LOGIN & ","
        STR_SQL += SQL_FORMATO(TXT_SUMA.Text, 2, 2) & ","
        STR_SQL += SQL_FORMATO(TXT_DTO.Text, 2, 2) & ","
        STR_SQL += SQL_FORMATO(TXT_BASE_IMP.Text, 2, 2) & ","
        STR_SQL += SQL_FORMATO(TXT_IVA.Text, 2, 2) & ","
        STR_SQL += SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ")"
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            DESHACER_FACTURA(LID_LOCAL)
            Return False
        End If

        '-------------------------------------------------------------------------
        ' Archivamos los datos de las líneas
        '-------------------------------------------------------------------------
        For FILA As Integer = 0 To GRID_LINEAS.Rows.Count - 2
            ' The grid keeps the IVA as its description text, so each line maps it back to an IVA
            ' id among the user's non-deleted types.
            Dim STR_IVA As String = GRID_LINEAS.Item(6, FILA).Value.ToString
            STR_SQL = "SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND DESCRIPCION = " & SQL_FORMATO(STR_IVA, 6, 2)
            Dim LID_IVA As Int64 = LNG_SCALAR(STR_SQL, "", "")

            STR_SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
            STR_SQL += " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
            STR_SQL += " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
            ' The grid columns map in order: 1 id_referencia, 2 code, 3 description, 4 quantity, 5
            ' price, 7 discount and 8 employee.
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(1, FILA).Value.ToString, 7, 2) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(2, FILA).Value.ToString, 6, 2) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(3, FILA).Value.ToString, 6, 2) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(4, FILA).Value.ToString, 2, 2) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(5, FILA).Value.ToString, 2, 2) & ","
            STR_SQL += LID_IVA & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(7, FILA).Value.ToString, 2, 3) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(8, FILA).Value.ToString, 7, 2) & ",0)"
            If SQL_QUERY(STR_SQL, "", "") = False Then
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                DESHACER_FACTURA(LID_LOCAL)
                Return False
            End If
        Next

        ' Points are saved last, and a failure there undoes the whole invoice.
        If GUARDAR_PUNTOS() = False Then DESHACER_FACTURA(LID_LOCAL) : Return False
        Return True
    End Function

End Class
