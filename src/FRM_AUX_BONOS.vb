''' <summary>
''' Edits one voucher type: its name, notes, amount, visit count and the reference lines it
''' includes, and it lists the clients who hold vouchers of that type. A caller runs Ficha with
''' action 1 to load an existing record or action 2 to start a new one, and the form then shows as a
''' modal dialog. INT_ACCION and LID_LOCAL are shared by every method: they choose between INSERT
''' and UPDATE and they scope each query, delete and save. Saving validates the controls first,
''' writes the header next and the lines last, because the lines need LID_LOCAL as their ID_BONO.
''' The grid event handlers look up reference codes, fill in prices and keep TXT_PRECIO_VALORADO
''' equal to the sum of quantity times PVP.
''' </summary>
Public Class FRM_AUX_BONOS
#Region "VARIABLES LOCALES"
    ''' <summary>
    ''' Action mode: 1 modifies an existing record and 2 adds a new one. Ficha sets it, and GUARDAR
    ''' sets it to 1 after a successful save.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' Id of the voucher being edited. Line queries, the clients grid, the soft delete and the
    ''' UPDATE statements all filter by it.
    ''' </summary>
    Dim LID_LOCAL As Long
#End Region

    ''' <summary>
    ''' Load runs inside the ShowDialog call in Ficha, so any record data is already in the controls
    ''' by the time the permission checks here run.
    ''' </summary>
    Private Sub FRM_AUX_BONOS_Load(sender As Object, e As EventArgs) Handles Me.Load
        ASIGNAR_COLOR_FORM(Me)
        If BLN_SEG(INT_BLNSEG.REFERENCIAS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            ' Disposing during Load closes the dialog before the user sees it, and ShowDialog in
            ' Ficha then returns.
            Me.Dispose()
            Exit Sub
        End If

        ' Read-only access turns off both delete and save. The ELIMINADO-ADMIN flag below turns
        ' off only delete.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
        End If
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Entry point for callers. It records the action and id, clears the fields, loads data when
    ''' modifying, and blocks in ShowDialog until the form closes. Any action other than 1 or 2 only
    ''' clears the fields before showing the form.
    ''' </summary>
    Public Sub Ficha(sACCION As Integer, Optional LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        ' Clearing comes first so that a modify load overwrites the defaults, and an add starts
        ' from a name of "", an amount of 0 and 0 visits.
        LIMPIAR()

        Select Case sACCION
            Case 1 ' ACCION = MODIFICAR
                CARGAR(LID)
            Case 2 ' ACCION = AÑADIR
                TXT_NOMBRE.Select()
        End Select

        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' Resets only the header text boxes. TXT_PRECIO_VALORADO and the line grid are not touched
    ''' here.
    ''' </summary>
    Private Sub LIMPIAR()
        TXT_NOMBRE.Text = ""
        TXT_OBSERVACIONES.Text = ""
        TXT_IMPORTE.Text = "0 " & SIMBOLO
        TXT_VISITAS.Text = "0"

    End Sub
    ''' <summary>
    ''' Reads the header row for this user and id and fills the text boxes from it. For each row
    ''' read it also reloads the lines, so if several rows matched, the last one wins. The clients
    ''' grid is filled once, after the loop.
    ''' </summary>
    Private Sub CARGAR(LID As Long)
        Dim STR_SQL As String = ""
        LID_LOCAL = LID

        STR_SQL = "SELECT * FROM TBL_AUX_BONOS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID
        Try
            Dim miConexion As New SoldaVioWs.Services
            miConexion.Url = STR_SERVIDOR & "/Services.asmx"
            Dim Tabla As DataTable
            Tabla = miConexion.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim drRs As DataTableReader = Tabla.CreateDataReader

            While drRs.Read
                TXT_NOMBRE.Text = STR_FORMATO(drRs.Item("NOMBRE").ToString, 6, 2)
                TXT_OBSERVACIONES.Text = STR_FORMATO(drRs.Item("OBSERVACIONES").ToString, 6, 2)
                TXT_IMPORTE.Text = STR_FORMATO(drRs.Item("IMPORTE").ToString, 3, 2)
                ' This stored value is shown only briefly, because CARGAR_LINEAS, called just
                ' below, overwrites it with a total recomputed from the current PVP prices.
                TXT_PRECIO_VALORADO.Text = STR_FORMATO(drRs.Item("VALOR_REAL").ToString, 3, 2)
                TXT_VISITAS.Text = STR_FORMATO(drRs.Item("VISITAS").ToString, 7, 2)
                CARGAR_LINEAS(LID)
            End While
            LLENAR_GRID_CLIENTES()
            drRs.Close()
            miConexion.Dispose()
            miConexion = Nothing

        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS DEL BONO: " & ex.Message, vbExclamation)
            ' On any failure save is disabled, so fields that were only partly loaded cannot be
            ' written back over the record.
            CMD_GUARDAR.Enabled = False
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Fills the line grid from the non-deleted lines of voucher LID_LOCAL; the LID parameter
    ''' itself is not used in the query, which relies on CARGAR having set LID_LOCAL. For each line
    ''' it looks up the reference's code and current PVP, then adds up PVP times quantity. For
    ''' example, lines of 12,50 × 2 and 5 × 1 give 30.
    ''' </summary>
    Private Sub CARGAR_LINEAS(LID As Long)
        Dim STR_SQL As String = ""
        Try
            STR_SQL = "SELECT * FROM TBL_AUX_BONOS_REF WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID_BONO = " & LID_LOCAL
            Dim miConexion As New SoldaVioWs.Services
            miConexion.Url = STR_SERVIDOR & "/Services.asmx"
            Dim Tabla As DataTable
            Tabla = miConexion.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim drRs As DataTableReader = Tabla.CreateDataReader

            GRID_LINEAS.Rows.Clear()
            Dim DBL_TOTAL_VALORADO As Double = 0
            While drRs.Read

                Dim l_id_referencia As Long = DBL_FILTRO(drRs.Item("ID_REFERENCIA").ToString)
                STR_SQL = "SELECT ELIMINADO FROM TBL_REFERENCIAS WHERE ID = " & l_id_referencia
                ' Reference lookups are scoped to the group when a group is set and
                ' BLN_REFERENCIAS is on, and otherwise to the logged-in user. The same rule
                ' repeats in every TBL_REFERENCIAS query in this form.
                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                End If
                Dim STR_TEMP_REFERENCIA As String = ""
                Dim LID_TEMP As Long = LNG_SCALAR(STR_SQL, "", "")
                ' The code is fetched only when the ELIMINADO lookup returns 0, so a line whose
                ' reference has been deleted shows an empty code.
                If LID_TEMP = 0 Then
                    STR_SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & l_id_referencia
                    If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                        STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    STR_TEMP_REFERENCIA = STR_SCALAR(STR_SQL, "", "")

                End If

                STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & l_id_referencia
                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                End If
                Dim STR_TEMP_VALOR As String = STR_SCALAR(STR_SQL, "", "")

                ' Column order used everywhere by index: 0 line ID, 1 reference ID, 2 code, 3
                ' description, 4 quantity, 5 PVP. GUARDAR, VALIDAR_CONTROLES and CALCULAR_TOTALES
                ' all depend on these positions.
                GRID_LINEAS.Rows.Add(
                    STR_FORMATO(drRs.Item("ID").ToString, 7, 2),
                    STR_FORMATO(drRs.Item("ID_REFERENCIA").ToString, 7, 2),
                    STR_FORMATO(STR_TEMP_REFERENCIA, 6, 2),
                    STR_FORMATO(drRs.Item("DESCRIPCION").ToString, 6, 2),
                    STR_FORMATO(drRs.Item("CANTIDAD").ToString, 6, 2),
                    STR_FORMATO(STR_TEMP_VALOR, 3, 2)
                    )

                ' Quantity goes through LNG_FILTRO and price through DBL_FILTRO before they are
                ' multiplied.
                DBL_TOTAL_VALORADO += (DBL_FILTRO(STR_TEMP_VALOR) * LNG_FILTRO(drRs.Item("CANTIDAD").ToString))

            End While

            drRs.Close()
            miConexion.Dispose()
            miConexion = Nothing


            ' Replaces the VALOR_REAL shown by CARGAR with the total recomputed from current
            ' prices, so saving after a load stores this recomputed value.
            TXT_PRECIO_VALORADO.Text = STR_FORMATO(DBL_TOTAL_VALORADO.ToString, 3, 2)
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LAS LINEAS DEL BONO: " & ex.Message, vbExclamation)
            CMD_GUARDAR.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Closes without saving, and any edits are discarded.
    ''' </summary>
    Private Sub CMD_SALIR_Click(sender As Object, e As EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The form closes only when GUARDAR succeeds, so a failed save leaves the user's edits on
    ''' screen.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(sender As Object, e As EventArgs) Handles CMD_GUARDAR.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = True Then
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' In add mode there is nothing stored yet, so delete simply closes the form. In modify mode,
    ''' after confirmation, the header is soft-deleted by setting ELIMINADO = 1, and its line rows
    ''' are not changed here.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(sender As Object, e As EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_SQL As String = ""
        Select Case INT_ACCION

            Case 2 ' ACCION = aÑADIR
                Me.Dispose()
            Case 1 ' ACCION = MODIFICAR
                ' The dialog offers Yes, No and Cancel, and any answer other than Yes stops the
                ' delete.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) <> MsgBoxResult.Yes Then Exit Sub
                STR_SQL = "UPDATE TBL_AUX_BONOS SET ELIMINADO = 1 WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                If SQL_QUERY(STR_SQL, "", "") = False Then
                    MsgBox("ERROR BORRANDO EL BONO", vbExclamation)
                    Exit Sub
                End If
                Me.Dispose()

        End Select

    End Sub

    ''' <summary>
    ''' Writes the header with one INSERT or UPDATE and then writes each line. It returns False at
    ''' the first statement that fails. Each statement runs on its own through SQL_QUERY, so
    ''' statements that ran before the failure are already applied.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""
        Select Case INT_ACCION

            Case 2 ' ACCION = aÑADIR
                ' The id from OBTENER_ID becomes LID_LOCAL, and the line inserts below use it as
                ' ID_BONO.
                LID_LOCAL = OBTENER_ID("TBL_AUX_BONOS", "ID")

                STR_SQL = "INSERT INTO TBL_AUX_BONOS (ID_USUARIO, NOMBRE, OBSERVACIONES, IMPORTE, VALOR_REAL, VISITAS, ELIMINADO) "
                STR_SQL += " VALUES (" & LID_LOGIN & ","
                STR_SQL += SQL_FORMATO(TXT_NOMBRE.Text, 6, 2) & ","
                STR_SQL += SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2) & ","
                STR_SQL += SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","
                STR_SQL += SQL_FORMATO(TXT_PRECIO_VALORADO.Text, 2, 2) & ","
                STR_SQL += SQL_FORMATO(TXT_VISITAS.Text, 7, 2) & ",0)"

            Case 1 ' ACCION = MODIFICAR
                STR_SQL = "UPDATE TBL_AUX_BONOS "
                STR_SQL += " SET NOMBRE = " & SQL_FORMATO(TXT_NOMBRE.Text, 6, 2) & ","
                STR_SQL += " OBSERVACIONES = " & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2) & ","
                STR_SQL += " IMPORTE = " & SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","
                STR_SQL += " VALOR_REAL = " & SQL_FORMATO(TXT_PRECIO_VALORADO.Text, 2, 2) & ","
                STR_SQL += " VISITAS = " & SQL_FORMATO(TXT_VISITAS.Text, 7, 2)

                ' The update is limited to this id and the logged-in user.
                STR_SQL += " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        End Select

        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ACTUALIZANDO LOS BONOS", vbExclamation)
            Return False
        End If

        Select Case INT_ACCION

            Case 2 ' ACCION = aÑADIR
                ' Stopping at Count - 2 leaves out the last grid row, the new-row placeholder.
                ' This matches VALIDAR_CONTROLES, which treats a RowCount of 1 as having no lines.
                For i As Integer = 0 To GRID_LINEAS.Rows.Count - 2

                    STR_SQL = " INSERT INTO TBL_AUX_BONOS_REF (ID_USUARIO, ID_BONO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, ELIMINADO)"
                    STR_SQL += " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                    ' Columns 1 to 4 are stored. Column 5 (PVP) is display only and is not saved
                    ' with the line.
                    STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 7, 2) & ","
                    STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(2, i).Value.ToString, 6, 2) & ","
                    STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(3, i).Value.ToString, 6, 2) & ","
                    STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 7, 2) & ",0)"

                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", vbExclamation)
                        Return False
                    End If
                Next

            Case 1 ' ACCION = MODIFICAR
                Dim LID_TEMP As Long = 0
                Dim STR_CODIGOS As String = ""
                For i As Integer = 0 To GRID_LINEAS.Rows.Count - 2

                    ' Column 0 holds the stored line id for loaded rows. A row the user added has
                    ' an empty cell, which CLng turns into 0 before the count query checks it.
                    LID_TEMP = CLng(GRID_LINEAS.Rows(i).Cells(0).Value)

                    ' A line counts as existing only if it belongs to this voucher and this user;
                    ' otherwise it is inserted as new.
                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_AUX_BONOS_REF WHERE ID = " & LID_TEMP & " AND ID_BONO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then
                        STR_SQL = " UPDATE TBL_AUX_BONOS_REF SET"
                        STR_SQL += " ID_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 7, 2) & ","
                        STR_SQL += " COD_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(2, i).Value.ToString, 6, 2) & ","
                        STR_SQL += " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(3, i).Value.ToString, 6, 2) & ","
                        STR_SQL += " CANTIDAD = " & SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 7, 2)
                        STR_SQL += " WHERE ID = " & LID_TEMP & " AND ID_USUARIO = " & LID_LOGIN
                    Else
                        ' The id from OBTENER_ID is what gets recorded in STR_CODIGOS for this
                        ' inserted row.
                        LID_TEMP = OBTENER_ID("TBL_AUX_BONOS_REF", "ID")

                        STR_SQL = " INSERT INTO TBL_AUX_BONOS_REF (ID_USUARIO, ID_BONO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, ELIMINADO)"
                        STR_SQL += " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                        STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(1, i).Value.ToString, 7, 2) & ","
                        STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(2, i).Value.ToString, 6, 2) & ","
                        STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(3, i).Value.ToString, 6, 2) & ","
                        STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(4, i).Value.ToString, 7, 2) & ",0)"

                    End If

                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL BONO ...", vbExclamation)
                        Return False
                    End If
                    ' Builds a comma list of the ids kept in the grid, for the soft delete after
                    ' the loop.
                    STR_CODIGOS = STR_CODIGOS & LID_TEMP.ToString & ","

                Next

                If STR_CODIGOS <> "" Then
                    ' Drops the trailing comma: "10,12," becomes "10,12".
                    STR_CODIGOS = STR_CODIGOS.Substring(0, Len(STR_CODIGOS) - 1)
                    STR_SQL = "UPDATE TBL_AUX_BONOS_REF SET ELIMINADO = 1 WHERE ID_USUARIO = " & LID_LOGIN & " AND ID_BONO = " & LID_LOCAL & " AND ID NOT IN (" & STR_CODIGOS & ")"
                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL BONO ...", vbExclamation)
                        Return False
                    End If
                End If

        End Select

        ' From now on a further save updates the record instead of inserting it again.
        INT_ACCION = 1
        Return True
    End Function

    ''' <summary>
    ''' Stops at the first failing rule, shows a message and focuses the control involved. The rules
    ''' are: a non-empty name, a non-zero amount and visit count, at least one line, and a
    ''' description on every line.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean

        If TXT_NOMBRE.Text = "" Then
            MsgBox("DEBE SELECCIONAR EL NOMBRE DEL BONO ANTES DE CONTINUAR")
            TXT_NOMBRE.Focus()
            Return False
        End If

        ' The text is compared with the number 0 through Visual Basic's implicit string-to-number
        ' conversion.
        If TXT_IMPORTE.Text = 0 Then
            MsgBox("DEBE SELECCIONAR EL IMPORTE DEL BONO ANTES DE CONTINUAR")
            TXT_IMPORTE.Focus()
            Return False
        End If

        If TXT_VISITAS.Text = 0 Then
            MsgBox("DEBE SELECCIONAR EL NUMERO DE VISITAS DEL BONO ANTES DE CONTINUAR")
            TXT_VISITAS.Focus()
            Return False
        End If

        ' EndEdit commits the cell being edited, so the checks below see its value.
        GRID_LINEAS.EndEdit()
        If GRID_LINEAS.RowCount = 1 Then
            MsgBox("DEBE INTRODUCIR REFERENCIAS EN EL BONO PARA PODER GUARDARLO... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            GRID_LINEAS.Focus()
            Return False
        End If

        For i As Integer = 0 To GRID_LINEAS.Rows.Count - 2
            ' Empty reference ID and code cells are set to "" so the .ToString calls in GUARDAR on
            ' columns 1 and 2 have a value to work on.
            If GRID_LINEAS.Rows(i).Cells(1).Value Is Nothing Then
                GRID_LINEAS.Rows(i).Cells(1).Value = ""
            End If
            If GRID_LINEAS.Rows(i).Cells(2).Value Is Nothing Then
                GRID_LINEAS.Rows(i).Cells(2).Value = ""
            End If

            If GRID_LINEAS.Rows(i).Cells(3).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If

        Next
        Return True

    End Function

    ''' <summary>
    ''' Runs after a cell edit. For column 2 (code) it resolves the typed code to a reference id,
    ''' fills the description only if it is empty, and fills the PVP. An unknown code clears the
    ''' cell. For column 4 (quantity) it replaces an empty, "0" or "00" value with "1", so a line
    ''' never adds nothing to the total. Both paths then recompute the total.
    ''' </summary>
    Private Sub GRID_LINEAS_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit
        Dim STR_SQL As String = ""

        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then

            Dim STR_COD_REFERENCIA As String = GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value

            '==================================================================
            '                  SI LA CELDA ACTIVA ES IGUAL A NADA
            '==================================================================
            If STR_COD_REFERENCIA Is Nothing Then
                Exit Sub
            End If

            '==================================================================
            '                      OBTENER ID DE LA REFERENCIA
            '==================================================================
            STR_SQL = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND UPPER(CODIGO) = " & SQL_FORMATO(STR_COD_REFERENCIA, 6, 2)
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
            End If

            ' The scalar is passed through ToString and ToUpper and turned back into a Long by
            ' this assignment.
            Dim LID_REFERENCIA As Long = LNG_SCALAR(STR_SQL, "", "").ToString.ToUpper
            ' A result of 0 means no active reference has that code, so the code cell is cleared
            ' and nothing else is filled.
            If LID_REFERENCIA = 0 Then
                GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
                Exit Sub
            End If

            GRID_LINEAS("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_REFERENCIA

            ' A description the user already typed is kept, and only an empty one is filled from
            ' the reference.
            If GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                STR_SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & LID_REFERENCIA
                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                End If
                GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")
            End If

            STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & LID_REFERENCIA
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
            End If
            Dim STR_TEMP As String = STR_SCALAR(STR_SQL, "", "")
            GRID_LINEAS("Pvp", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_TEMP, 3, 2)

            CALCULAR_TOTALES()

        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then

            If GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "" Or GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0" Or GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00" Then
                GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            End If
            CALCULAR_TOTALES()

        End If

    End Sub

    ''' <summary>
    ''' Grid data errors are suppressed rather than raised as exceptions.
    ''' </summary>
    Private Sub GRID_LINEAS_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles GRID_LINEAS.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox editing control across cells. Autocomplete is therefore set for
    ''' the code column and reset for the other columns each time, and removing each handler before
    ''' adding it keeps it from being attached more than once.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing

        If TypeOf e.Control Is TextBox Then

            Dim cell As TextBox = CType(e.Control, System.Windows.Forms.TextBox)

            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then

                cell.AutoCompleteCustomSource = LISTA_REFERENCIAS
                cell.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                cell.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else

                cell.AutoCompleteCustomSource = Nothing
                cell.AutoCompleteMode = AutoCompleteMode.None
                cell.AutoCompleteSource = AutoCompleteSource.None


            End If

            RemoveHandler cell.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler cell.KeyPress, AddressOf VALIDAR_KEYPRESS
            RemoveHandler cell.KeyDown, AddressOf VALIDAR_KEYDOWN
            AddHandler cell.KeyDown, AddressOf VALIDAR_KEYDOWN
        End If
    End Sub

    ''' <summary>
    ''' F2 in the description column searches CS_REFERENCIAS for the user's references whose
    ''' description contains the typed text. If the user picks one, the row gets its id, code,
    ''' description and PVP, the quantity is set to 1, and the total is recomputed.
    ''' </summary>
    Private Sub VALIDAR_KEYDOWN(sender As Object, e As KeyEventArgs)

        If GRID_LINEAS.CurrentCell.ColumnIndex = 3 Then
            Select Case e.KeyCode
                Case Keys.F2
                    Dim STR_SQL As String = ""
                    ' Committing the edit first puts the typed text into the cell value that the
                    ' search reads.
                    GRID_LINEAS.EndEdit()
                    '==================================================================
                    '                  SI LA CELDA ACTIVA ES IGUAL A NADA
                    '==================================================================
                    If GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                        Exit Sub
                    End If

                    Dim STR_NOMBRE_REFERENCIA As String = GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value.ToString

                    STR_SQL = "SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND DESCRIPCION LIKE " & SQL_FORMATO("%" & STR_NOMBRE_REFERENCIA & "%", 6, 2)

                    FRM_SELECCION.FICHA(STR_SQL, "BUSCAR REFERENCIA")
                    ' The selection form leaves an id above 0 only when a row was chosen, and
                    ' otherwise the row is left unchanged.
                    Dim LID_REFERENCIA As Long = FRM_SELECCION.ID_BUSCADO
                    If LID_REFERENCIA > 0 Then
                        GRID_LINEAS("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_REFERENCIA
                        STR_SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & LID_REFERENCIA
                        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                            STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")

                        STR_SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & LID_REFERENCIA
                        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                            STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        GRID_LINEAS("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")

                        STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE  ID = " & LID_REFERENCIA
                        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                            STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        Dim STR_TEMP As String = STR_SCALAR(STR_SQL, "", "")
                        GRID_LINEAS("Pvp", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_TEMP, 3, 2)
                        GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
                        CALCULAR_TOTALES()
                    End If
            End Select
        End If

    End Sub
    ''' <summary>
    ''' The quantity column accepts only digits, backspace and a minus sign, and the minus only as
    ''' the first character. For example, "-" typed into an empty cell is kept, but "-" typed after
    ''' "3" is discarded.
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(sender As Object, e As KeyPressEventArgs)
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            If Not IsNumeric(e.KeyChar) And Not (e.KeyChar = Chr(8)) And (e.KeyChar <> "-") Then
                e.KeyChar = ""
            End If

            If e.KeyChar = "-" Then
                If CType(sender, System.Windows.Forms.TextBox).Text.Length > 0 Then
                    e.KeyChar = ""
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets defaults on a row the user adds: quantity "1" and PVP "0 €". Rows that already carry a
    ''' line ID, as loaded rows do, are skipped. The handler works on CurrentRow, not on e.RowIndex.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded
        If GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub
        If Not GRID_LINEAS("ID", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Exit Sub

        If GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
        End If

        If GRID_LINEAS("Pvp", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS("Pvp", GRID_LINEAS.CurrentRow.Index).Value = "0 €"
        End If

    End Sub
    ''' <summary>
    ''' Any exception from recomputing the total after a row is removed is caught and ignored.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles GRID_LINEAS.RowsRemoved
        Try
            CALCULAR_TOTALES()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reruns the cell-end-edit logic for the current cell when a row is validated, so a code or
    ''' quantity left unprocessed gets resolved, and then recomputes the total.
    ''' </summary>
    Private Sub GRID_LINEAS_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles GRID_LINEAS.RowValidated
        GRID_LINEAS_CellEndEdit(sender, e)
        CALCULAR_TOTALES()
    End Sub

    ''' <summary>
    ''' The amount box turns '.' into ',' and accepts digits, backspace, Chr(3) and a single comma
    ''' that is not first. For example, "12" followed by "." becomes "12,", and a second comma is
    ''' dropped.
    ''' </summary>
    Private Sub TXT_IMPORTE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXT_IMPORTE.KeyPress
        If CStr(e.KeyChar) = "." Then
            e.KeyChar = ","
        End If
        If Not IsNumeric(e.KeyChar) And Not (e.KeyChar = Chr(8)) And Not (e.KeyChar = ",") And Not (e.KeyChar = Chr(3)) Then
            e.KeyChar = ""
        End If

        If e.KeyChar = "," Then
            If CType(sender, System.Windows.Forms.TextBox).Text.Length = 0 Then e.KeyChar = ""
            If InStr(CType(sender, System.Windows.Forms.TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
        End If

    End Sub

    ''' <summary>
    ''' The visits box accepts only digits, backspace and Chr(3).
    ''' </summary>
    Private Sub TXT_VISITAS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXT_VISITAS.KeyPress
        If Not IsNumeric(e.KeyChar) And Not (e.KeyChar = Chr(8)) And Not (e.KeyChar = Chr(3)) Then
            e.KeyChar = ""
        End If
    End Sub

    '==================================================================
    '       CALCULAR TOTALES
    '==================================================================
    Private Sub CALCULAR_TOTALES()
        ' Sums quantity (column 4) times PVP (column 5) over the grid and shows the result. For
        ' example, quantities 3 and 2 at 10 and 4,50 give 39.
        Dim DBL_LINEA As Double = 0
        Dim DBL_TOTAL As Double = 0

        ' A RowCount below 2 means only the new-row placeholder is present, so the total is shown
        ' as zero.
        If (GRID_LINEAS.RowCount < 2) Then
            TXT_PRECIO_VALORADO.Text = "0 €"
            Exit Sub

        End If

        ' This loop covers every row, the placeholder included, unlike the loops in GUARDAR.
        For i As Integer = 0 To GRID_LINEAS.Rows.Count - 1
            DBL_LINEA = LNG_FILTRO(GRID_LINEAS.Rows(i).Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.Rows(i).Cells(5).Value)
            DBL_TOTAL = DBL_TOTAL + DBL_LINEA
        Next
        TXT_PRECIO_VALORADO.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)

    End Sub

    ''' <summary>
    ''' Opens the selected client voucher in modify mode, then reloads the clients grid and restores
    ''' the scroll position and selection that were saved in C1 and C2. Any exception, such as an
    ''' index past the rows of the reloaded grid, is caught and ignored.
    ''' </summary>
    Private Sub GRID_CLIENTES_DoubleClick(sender As Object, e As EventArgs) Handles GRID_CLIENTES.DoubleClick
        Try
            If GRID_CLIENTES.Rows.Count < 1 Then Exit Sub

            Dim C1 As Long = GRID_CLIENTES.CurrentRow.Index
            Dim C2 As Integer = GRID_CLIENTES.FirstDisplayedScrollingRowIndex

            Dim LID_CLIENTE As Long = GRID_CLIENTES.CurrentRow.Cells("ID_CLIENTE").Value
            Dim LID_BONO As Long = GRID_CLIENTES.CurrentRow.Cells("ID").Value

            FRM_CLIENTES_BONOS.Ficha(1, LID_CLIENTE, LID_BONO)
            LLENAR_GRID_CLIENTES()
            GRID_CLIENTES.Rows(0).Selected = False
            GRID_CLIENTES.FirstDisplayedScrollingRowIndex = C2
            GRID_CLIENTES.Rows(C1).Selected = True

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Lists the client vouchers of this voucher type for this user, newest first. R is the number
    ''' of visits used, counted as diary entries plus visit records; ID_C is 1 once R reaches V;
    ''' ID_F is 1 when a linked invoice exists and is not deleted. For example, V = 10 with 6 diary
    ''' entries and 4 visit records gives R = 10 and ID_C = 1.
    ''' </summary>
    Private Sub LLENAR_GRID_CLIENTES()
        Dim SQL As String = ""

        SQL = " SELECT A.ID, A.FECHA, E.NOM AS NOMBRE, A.VISITAS AS V, ISNULL(C.VISITASR, 0) AS R, "
        SQL += " A.IMPORTE AS TOTAL, A.PAGADO AS PGDO, A.PENDIENTE AS PEND, A.COMPLETADO, "
        ' When no visits exist, VISITASR is NULL, so this comparison is not true and ID_C falls to
        ' 0, while R shows 0 through ISNULL.
        SQL += " CASE WHEN VISITASR >= A.VISITAS THEN 1 ELSE 0 END AS ID_C, "
        SQL += " CASE WHEN D.ELIMINADO = 0 AND A.ID_FACTURA > 0 THEN 1 ELSE 0 END AS ID_F, "
        SQL += " A.ID_CLIENTE "
        SQL += " FROM TBL_CLIENTES_BONOS A "
        SQL += " LEFT JOIN TBL_AUX_BONOS B ON A.BONO = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
        SQL += " LEFT JOIN ( "
        SQL += " SELECT ID_BONO, ID_USUARIO, SUM(V) AS VISITASR FROM ( "
        SQL += " SELECT ID_BONO, ID_USUARIO, COUNT(*) AS V FROM TBL_DIETARIO WHERE ELIMINADO = 0 AND ID_BONO > 0 GROUP BY ID_BONO, ID_USUARIO "
        SQL += " UNION ALL SELECT ID_BONO, ID_USUARIO, COUNT(*) FROM TBL_CLIENTES_BONOS_VISITAS WHERE ELIMINADO = 0 AND ID_BONO > 0 GROUP BY ID_BONO, ID_USUARIO) A "
        SQL += " GROUP BY ID_BONO, ID_USUARIO "
        SQL += " ) C ON A.ID = C.ID_BONO AND A.ID_USUARIO = C.ID_USUARIO "
        SQL += " LEFT JOIN TBL_FACTURAS_CABECERAS D ON A.ID_FACTURA = D.ID AND A.ID_USUARIO = D.ID_USUARIO "
        SQL += " LEFT JOIN CS_CLIENTES E ON A.ID_CLIENTE = E.ID AND A.ID_USUARIO = E.ID_USUARIO "
        SQL += " WHERE A.ELIMINADO = 0 AND A.BONO = " & LID_LOCAL & " AND A.ID_USUARIO = " & LID_LOGIN
        SQL += " ORDER BY A.FECHA DESC "

        LLENAR_GRID(GRID_CLIENTES, SQL, True, "", "")
    End Sub
End Class
