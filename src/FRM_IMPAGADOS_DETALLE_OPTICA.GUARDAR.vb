Partial Public Class FRM_IMPAGADOS_DETALLE_OPTICA
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Saves the debt header and then its grid lines, returning True only when every SQL_QUERY call
    ''' succeeds. Each failure shows a message and returns False at once, so statements that already
    ''' ran stay written. INT_ACCION picks the path: 2 inserts a new debt and its lines, and 1
    ''' updates the debt keyed by LID_LOCAL and reconciles its lines.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim LID_IVA As Long
        Dim STR_SQL As String = ""

        Select Case INT_ACCION
            Case 2
                ' The ID comes from OBTENER_ID before the insert and is kept in LID_LOCAL. The
                ' line rows below are filed under it as ID_DEUDA, and later saves under action 1
                ' match it in their WHERE clauses.
                LID_LOCAL = OBTENER_ID("TBL_DEUDAS", "ID")

                STR_SQL = "INSERT INTO TBL_DEUDAS (ID_USUARIO, FECHA_IMPAGO, ID_CLIENTE, CONCEPTO, IMPORTE, PAGADO, PENDIENTE, RECIBIDO, ENTREGADO, COMPLETADO, "
                STR_SQL &= " ID_OPTOMETRIA, ID_LENTILLAS, ALTURA_OD, ALTURA_OI, CENTROS_OD, CENTROS_OI, DEUDA, ELIMINADO) "

                ' Values follow the column list above in the same order. The row is tagged with
                ' the logged-in user LID_LOGIN and ends with DEUDA = LID_TIPO and ELIMINADO = 0.
                STR_SQL &= " VALUES (" & LID_LOGIN & ","
                STR_SQL &= SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL &= COMBO_FORMATO(CMB_CLIENTE) & ","
                STR_SQL &= SQL_FORMATO(TXT_CONCEPTO.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_PAGADO.Text, 2, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_PENDIENTE.Text, 2, 2) & ","
                STR_SQL &= BOOL_FORMATO(CHK_RECIBIDO.Checked) & ","
                STR_SQL &= BOOL_FORMATO(CHK_ENTREGADO.Checked) & ","
                STR_SQL &= BOOL_FORMATO(CHK_COMPLETADO.Checked) & ","
                STR_SQL &= COMBO_FORMATO(CMB_ID_OPTOMETRIA) & ","
                STR_SQL &= COMBO_FORMATO(CMB_ID_LENTILLAS) & ","
                STR_SQL &= SQL_FORMATO(TXT_ALTURA_OD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_ALTURA_OI.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_CENTROS_OD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_CENTROS_OI.Text, 6, 2) & ","
                STR_SQL &= LID_TIPO & ",0)"

            Case 1
                ' Rewrites every field the form edits, but leaves ID_USUARIO and ELIMINADO alone.
                STR_SQL = "UPDATE TBL_DEUDAS"
                STR_SQL &= " SET FECHA_IMPAGO = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL &= " ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & ","
                STR_SQL &= " CONCEPTO = " & SQL_FORMATO(TXT_CONCEPTO.Text, 6, 2) & ","
                STR_SQL &= " IMPORTE = " & SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","
                STR_SQL &= " PAGADO = " & SQL_FORMATO(TXT_PAGADO.Text, 2, 2) & ","
                STR_SQL &= " PENDIENTE = " & SQL_FORMATO(TXT_PENDIENTE.Text, 2, 2) & ","
                STR_SQL &= " RECIBIDO = " & BOOL_FORMATO(CHK_RECIBIDO.Checked) & ","
                STR_SQL &= " ENTREGADO = " & BOOL_FORMATO(CHK_ENTREGADO.Checked) & ","
                STR_SQL &= " COMPLETADO = " & BOOL_FORMATO(CHK_COMPLETADO.Checked) & ","
                STR_SQL &= " ID_OPTOMETRIA = " & COMBO_FORMATO(CMB_ID_OPTOMETRIA) & ","
                STR_SQL &= " ID_LENTILLAS = " & COMBO_FORMATO(CMB_ID_LENTILLAS) & ","
                STR_SQL &= " ALTURA_OD = " & SQL_FORMATO(TXT_ALTURA_OD.Text, 6, 2) & ","
                STR_SQL &= " ALTURA_OI = " & SQL_FORMATO(TXT_ALTURA_OI.Text, 6, 2) & ","
                STR_SQL &= " CENTROS_OD = " & SQL_FORMATO(TXT_CENTROS_OD.Text, 6, 2) & ","
                STR_SQL &= " CENTROS_OI = " & SQL_FORMATO(TXT_CENTROS_OI.Text, 6, 2) & ","
                STR_SQL &= " DEUDA = " & LID_TIPO

                ' The WHERE needs both the debt ID and the logged-in user, so a row of another
                ' user with the same ID is not changed.
                STR_SQL &= " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End Select

        ' If the header fails, no line is written and INT_ACCION keeps its value, so the user can
        ' retry the same action.
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ACTUALIZANDO LA DEUDA", MsgBoxStyle.Exclamation)
            Return False
        End If


        Select Case INT_ACCION
            Case 2
                ' Rows run from 0 to Rows.Count - 2, which leaves out the last grid row as the
                ' blank entry row. This matches VALIDAR_CONTROLES, which needs at least two rows
                ' for one real line.
                For A As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                    ' The IVA cell holds a tax description, not an ID. It is looked up among this
                    ' user's non-deleted TBL_AUX_TIPO_IVA entries, and the matching ID is what
                    ' goes into IVA.
                    LID_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, A).Value.ToString(), 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    STR_SQL = " INSERT INTO TBL_DEUDAS_LINEAS (ID_USUARIO, ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                    STR_SQL &= " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"

                    STR_SQL &= " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                    STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(1, A).Value.ToString, 7, 2) & ","
                    STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(2, A).Value.ToString, 6, 2) & ","
                    STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(3, A).Value.ToString, 6, 2) & ","
                    STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(4, A).Value.ToString, 7, 2) & ","
                    STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(5, A).Value.ToString, 2, 2) & ","
                    STR_SQL &= LID_IVA & ","
                    STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(7, A).Value.ToString, 2, 3) & ","
                    STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(8, A).Value.ToString, 7, 2) & ",0)"

                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                        ' The header was already inserted, so switching to action 1 makes the next
                        ' save update it and reconcile the lines rather than insert a second debt.
                        INT_ACCION = 1
                        Return False
                    End If
                Next

            Case 1
                Dim LID_LINEA As Long
                ' STR_LINEAS_ACTIVAS gathers, comma-separated, the ID of every line still in the
                ' grid. The step after the loop marks every other line of this debt as deleted.
                Dim STR_LINEAS_ACTIVAS As String = ""

                'BUCLE PARA INSERTAR/ACTUALIZAR LAS LINEAS
                For A As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                    ' Column 0 holds the stored line ID. A cell left as Nothing gives 0 through
                    ' CLng. The COUNT query below then finds no match, and the row is inserted.
                    LID_LINEA = CLng(GRID_LINEAS.Rows(A).Cells(0).Value)
                    ' A line counts as existing only when its ID belongs to this debt and this
                    ' user. Otherwise it is inserted as a new line, even if the grid carries an
                    ' ID.
                    Dim LID_IVA_LINEA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, A).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")

                    'COMPROBAMOS SE LA LINEA YA EXISTIA
                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_DEUDAS_LINEAS WHERE ID = " & LID_LINEA & " AND ID_DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then
                        'ACTUALIZAMOS LAS LINEAS GRID_LINEAS
                        STR_SQL = " UPDATE TBL_DEUDAS_LINEAS SET"
                        STR_SQL &= " ID_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(1, A).Value.ToString, 7, 2) & ","
                        STR_SQL &= " COD_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(2, A).Value.ToString, 6, 2) & ","
                        STR_SQL &= " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(3, A).Value.ToString, 6, 2) & ","
                        STR_SQL &= " CANTIDAD = " & SQL_FORMATO(GRID_LINEAS.Item(4, A).Value.ToString, 7, 2) & ","
                        STR_SQL &= " PRECIO = " & SQL_FORMATO(GRID_LINEAS.Item(5, A).Value.ToString, 2, 2) & ","
                        STR_SQL &= " IVA = " & LID_IVA_LINEA & ","
                        STR_SQL &= " DESCUENTO = " & SQL_FORMATO(GRID_LINEAS.Item(7, A).Value.ToString, 2, 3) & ","
                        STR_SQL &= " EMPLEADO = " & SQL_FORMATO(GRID_LINEAS.Item(8, A).Value.ToString, 7, 2)

                        STR_SQL &= " WHERE ID = " & LID_LINEA & " AND ID_USUARIO = " & LID_LOGIN

                    Else
                        ' The grid value is replaced by a fresh ID from OBTENER_ID, and that ID is
                        ' what the active list records for this new line.
                        LID_LINEA = OBTENER_ID("TBL_DEUDAS_LINEAS", "ID")
                        STR_SQL = " INSERT INTO TBL_DEUDAS_LINEAS (ID_USUARIO, ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                        STR_SQL &= " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"

                        STR_SQL &= " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                        STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(1, A).Value.ToString, 7, 2) & ","
                        STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(2, A).Value.ToString, 6, 2) & ","
                        STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(3, A).Value.ToString, 6, 2) & ","
                        STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(4, A).Value.ToString, 7, 2) & ","
                        STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(5, A).Value.ToString, 2, 2) & ","
                        STR_SQL &= LID_IVA_LINEA & ","
                        STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(7, A).Value.ToString, 2, 3) & ","
                        STR_SQL &= SQL_FORMATO(GRID_LINEAS.Item(8, A).Value.ToString, 7, 2) & ",0)"

                    End If
                    ' A failed line stops the loop. Lines already saved stay saved, and the
                    ' archiving step is skipped, so no line is marked deleted on this attempt.
                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If

                    'ANOTAMOS LA LINEA PARA SUPRIMIR
                    STR_LINEAS_ACTIVAS &= LID_LINEA.ToString & ","
                Next

                'PROCEDEMOS A ARCHIVAR LAS LINEAS QUE NO SE ENCUENTRAN PRESENTES EN LA ARCHIVADAS
                If STR_LINEAS_ACTIVAS <> "" Then
                    STR_LINEAS_ACTIVAS = STR_LINEAS_ACTIVAS.Substring(0, Len(STR_LINEAS_ACTIVAS) - 1) 'LIBRAMOS DE LA COMA FINAL
                    STR_SQL = "UPDATE TBL_DEUDAS_LINEAS SET ELIMINADO = 1 WHERE ID_DEUDA = " & LID_LOCAL & " AND ID NOT IN (" & STR_LINEAS_ACTIVAS & ") AND ID_USUARIO = " & LID_LOGIN

                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If

                End If
        End Select

        ' After a full save the form stays in update mode, so saving again updates this debt
        ' instead of inserting a copy.
        INT_ACCION = 1


        Return True
    End Function

    ''' <summary>
    ''' Checks the form before saving and returns False at the first problem, after a message and
    ''' focus on the offending control. It also prepares values GUARDAR relies on: an empty amount
    ''' becomes "0", and empty reference cells become "".
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        ' A COMBO_FORMATO result of 0 is taken as no customer selected.
        If COMBO_FORMATO(CMB_CLIENTE) = 0 Then
            MsgBox("DEBE SELECCIONAR EL CLIENTE ANTES DE CONTINUAR")
            CMB_CLIENTE.Focus()
            Return False
        End If

        ' The amount is set to "0" before CALCULAR_PENDIENTE runs, so the calculation never starts
        ' from an empty box.
        If TXT_IMPORTE.Text = "" Then
            TXT_IMPORTE.Text = "0"
        End If

        CALCULAR_PENDIENTE()

        ' Fewer than two rows means only the blank entry row is present, so there are no lines to
        ' save.
        If GRID_LINEAS.RowCount < 2 Then
            MsgBox("DEBE INTRODUCIR LINEAS EN LA FACTURA PARA PODER GUARDARLA... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            GRID_LINEAS.Focus()
            Return False
        Else
            For A As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                ' Columns 1 and 2 are optional, but GUARDAR calls ToString on them, so a Nothing
                ' value is replaced with "" first.
                If GRID_LINEAS.Rows(A).Cells(1).Value Is Nothing Then GRID_LINEAS.Rows(A).Cells(1).Value = ""
                If GRID_LINEAS.Rows(A).Cells(2).Value Is Nothing Then GRID_LINEAS.Rows(A).Cells(2).Value = ""

                ' The description (column 3) and the employee (column 8) are required on every
                ' line.
                If GRID_LINEAS.Rows(A).Cells(3).Value = "" Then
                    MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                    GRID_LINEAS.Focus()
                    Return False
                End If

                If GRID_LINEAS.Rows(A).Cells(8).Value = "" Then
                    MsgBox("SE HAN ENCONTRADO LINEAS SIN EMPLEADO ASIGNADO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                    GRID_LINEAS.Focus()
                    Return False
                End If

            Next
        End If

        TXT_CONCEPTO.Focus()

        Return True

    End Function

End Class
