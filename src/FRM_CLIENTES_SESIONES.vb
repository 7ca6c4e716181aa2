''' <summary>
''' Edits one session (visit) of a client's voucher, stored in TBL_CLIENTES_BONOS_VISITAS, together
''' with the references used in it, stored in TBL_REFERENCIAS_SESIONES. Ficha fills the code
''' autocomplete list, clears the controls and looks up the voucher's client and type. In action 1
''' it then loads the visit and its lines; in action 2 it offers the type's references from
''' TBL_AUX_BONOS_REF as unsaved lines with ID 0. The form is then shown modally. Grid edits turn
''' typed codes or F2 searches into references with description, quantity and PVP, and keep a valued
''' total of quantity times PVP over the rows. Saving writes the visit header first, then updates or
''' inserts each grid line and soft-deletes the visit's lines that were not written; deleting
''' soft-deletes the visit and then its lines.
''' </summary>
Public Class FRM_CLIENTES_SESIONES

    'SESION (VISITA) DE UN BONO DE CLIENTE CON LAS REFERENCIAS CONSUMIDAS EN ELLA

    Dim INT_ACCION As Integer
    Dim LID_LOCAL As Long = 0 ' ID DE TBL_CLIENTES_BONOS_VISITAS
    Dim LID_BONO As Long = 0 ' ID DE TBL_CLIENTES_BONOS
    Dim LID_TIPO_BONO As Long = 0 ' ID DE TBL_AUX_BONOS

    ''' <summary>
    ''' Filled with reference codes by CARGAR_COMBOS and attached to the editor of the code column
    ''' in GRID_LINEAS_EditingControlShowing.
    ''' </summary>
    Dim ACSC As New AutoCompleteStringCollection

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_CLIENTES_SESIONES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        If Not BLN_SEG(INT_BLNSEG.CLIENTES) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
        End If
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If
    End Sub

    'MOSTRAR EL FORMULARIO: sACCION 1 EDITA LA VISITA LID DEL BONO ID_BONO, 2 CREA UNA NUEVA
    Public Sub Ficha(ByVal sACCION As Integer, ByVal ID_BONO As Long, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        LID_BONO = ID_BONO

        ' Order matters: LIMPIAR blanks TXT_CLIENTE and TXT_BONO, which CARGAR_BONO then fills,
        ' and CARGAR_BONO sets LID_TIPO_BONO, which the new-session query below needs.
        CARGAR_COMBOS()
        LIMPIAR()
        CARGAR_BONO()

        Select Case sACCION
            Case 1
                CARGAR(LID_LOCAL)
            Case 2
                'LAS REFERENCIAS DEL TIPO DE BONO SE PROPONEN EN CADA SESION NUEVA
                CARGAR_LINEAS("SELECT 0 AS ID, ID_REFERENCIA, COD_REFERENCIA AS CODIGO, DESCRIPCION, CANTIDAD FROM TBL_AUX_BONOS_REF WHERE ELIMINADO = 0 AND ID_BONO = " & LID_TIPO_BONO & " AND ID_USUARIO = " & LID_LOGIN)
                ' Focus is requested before ShowDialog, while the form is not yet visible.
                DTP_FECHA.Focus()
        End Select

        Me.ShowDialog()
    End Sub

    Private Sub CARGAR_COMBOS()
        Dim STR_SQL As String = ""
        ACSC.Clear()
        Try
            STR_SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
            ' References belong to the group when LID_GRUPO > 0 and BLN_REFERENCIAS is set, and to
            ' the user otherwise; SQL_REFERENCIA and the code lookup in CellEndEdit use the same
            ' rule, so suggested, resolved and priced codes come from one set.
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If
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
    End Sub

    Private Sub LIMPIAR()
        DTP_FECHA.Value = Today
        TXT_CLIENTE.Text = ""
        TXT_BONO.Text = ""
        TXT_OBSERVACIONES.Text = ""
        GRID_LINEAS.Rows.Clear()
        ' The total starts at zero here; CARGAR_LINEAS recalculates it once lines are loaded.
        TXT_PRECIO_VALORADO.Text = STR_FORMATO("0", INT_FORMATOS.MONEDA, 2)
    End Sub

    'CLIENTE Y NOMBRE DEL BONO AL QUE PERTENECE LA SESION
    Private Sub CARGAR_BONO()
        Dim LID_CLIENTE As Long = LNG_SCALAR("SELECT ID_CLIENTE FROM TBL_CLIENTES_BONOS WHERE ID = " & LID_BONO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        ' The voucher type is kept in a field, because Ficha uses it after this call to propose
        ' lines for a new session.
        LID_TIPO_BONO = LNG_SCALAR("SELECT BONO FROM TBL_CLIENTES_BONOS WHERE ID = " & LID_BONO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        TXT_CLIENTE.Text = STR_SCALAR("SELECT NOM FROM CS_CLIENTES WHERE ID = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        ' The voucher ID is shown in brackets before the type name, e.g. voucher 15 shows as "(15)
        ' " followed by the type's NOMBRE.
        TXT_BONO.Text = "(" & LID_BONO & ") " & STR_SCALAR("SELECT NOMBRE FROM TBL_AUX_BONOS WHERE ID = " & LID_TIPO_BONO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        Dim STR_SQL As String = "SELECT * FROM TBL_CLIENTES_BONOS_VISITAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        ' LID_LOCAL is set before the lines query at the end, which filters on it.
        LID_LOCAL = LID
        Try
            With New SoldaVioWs.Services
                .Url = STR_SERVIDOR & "/Services.asmx"
                Dim dt_tabla As DataTable = .DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                Dim dt_reader As DataTableReader = dt_tabla.CreateDataReader
                While dt_reader.Read
                    If dt_reader.Item("FECHA") IsNot DBNull.Value Then
                        DTP_FECHA.Text = STR_FORMATO(dt_reader.Item("FECHA").ToString, INT_FORMATOS.FECHA_CORTA, 2)
                    End If
                    TXT_OBSERVACIONES.Text = STR_FORMATO(dt_reader.Item("OBSERVACIONES").ToString.Trim, INT_FORMATOS.TEXTO, 2)
                End While
                dt_reader.Close()
                .Dispose()
            End With
        Catch ex As Exception
        End Try
        ' Lines are loaded outside the Try, so they still appear if the header query fails; only
        ' lines with ELIMINADO = 0 are listed.
        CARGAR_LINEAS("SELECT ID, ID_REFERENCIA, CODIGO, DESCRIPCION, CANTIDAD FROM TBL_REFERENCIAS_SESIONES WHERE ELIMINADO = 0 AND ID_VISITA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN)
    End Sub

    'RELLENA GRID_LINEAS CON LAS COLUMNAS ID, ID_REFERENCIA, CODIGO, DESCRIPCION Y CANTIDAD DE LA CONSULTA, VALORADAS AL PVP DE LA REFERENCIA
    Private Sub CARGAR_LINEAS(ByVal STR_SQL As String)
        ' Rows are cleared before the query, so a failed load leaves an empty grid rather than
        ' stale lines.
        GRID_LINEAS.Rows.Clear()
        Try
            With New SoldaVioWs.Services
                .Url = STR_SERVIDOR & "/Services.asmx"
                Dim dt_tabla As DataTable = .DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                Dim dt_reader As DataTableReader = dt_tabla.CreateDataReader
                While dt_reader.Read
                    ' PVP is not stored on the line; it is read from TBL_REFERENCIAS once per row,
                    ' so the grid shows the reference's current price.
                    Dim STR_PVP As String = STR_SCALAR(SQL_REFERENCIA("PVP", LNG_FILTRO(dt_reader.Item("ID_REFERENCIA").ToString)), "", "")
                    ' Values go in column order 0 line ID, 1 reference ID, 2 code, 3 description,
                    ' 4 quantity, 5 PVP, which GUARDAR and CALCULAR_TOTALES read by index.
                    GRID_LINEAS.Rows.Add(New Object() {STR_FORMATO(dt_reader.Item("ID").ToString, INT_FORMATOS.ENTERO, 2), _
                                                       STR_FORMATO(dt_reader.Item("ID_REFERENCIA").ToString, INT_FORMATOS.ENTERO, 2), _
                                                       STR_FORMATO(dt_reader.Item("CODIGO").ToString, INT_FORMATOS.TEXTO, 2), _
                                                       STR_FORMATO(dt_reader.Item("DESCRIPCION").ToString, INT_FORMATOS.TEXTO, 2), _
                                                       STR_FORMATO(dt_reader.Item("CANTIDAD").ToString, INT_FORMATOS.ENTERO, 2), _
                                                       STR_FORMATO(STR_PVP, INT_FORMATOS.MONEDA, 2)})
                End While
                dt_reader.Close()
                .Dispose()
            End With
        Catch ex As Exception
        End Try
        ' Runs after the Try, so the total matches the grid even if the load failed partway.
        CALCULAR_TOTALES()
    End Sub

    'CONSULTA DE UN CAMPO DE TBL_REFERENCIAS, POR GRUPO SI LAS REFERENCIAS SON DEL GRUPO
    Private Function SQL_REFERENCIA(ByVal STR_CAMPO As String, ByVal LID_REFERENCIA As Long) As String
        ' STR_CAMPO is inserted as the column name; the callers here pass PVP, CODIGO and
        ' DESCRIPCION.
        Dim STR_SQL As String = "SELECT " & STR_CAMPO & " FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
        End If
        Return STR_SQL
    End Function

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' The form closes only when validation passes and every step of GUARDAR succeeds;
        ' otherwise it stays open with the data.
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_SQL As String = ""
        Select Case INT_ACCION
            Case 2
                Me.Dispose()
            Case 1
                ' Only Yes deletes; No and Cancel do nothing.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    STR_SQL = "UPDATE TBL_CLIENTES_BONOS_VISITAS SET ELIMINADO = 1 WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    ' The lines are updated only after the visit itself was marked as deleted; if
                    ' that first update fails, nothing else changes.
                    If Not SQL_QUERY(STR_SQL, "", "") Then MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation) : Exit Sub
                    'LAS REFERENCIAS DE LA SESION VUELVEN AL STOCK
                    STR_SQL = "UPDATE TBL_REFERENCIAS_SESIONES SET ELIMINADO = 1 WHERE ID_VISITA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If Not SQL_QUERY(STR_SQL, "", "") Then MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation) : Exit Sub
                    Me.Dispose()
                End If
        End Select
    End Sub

    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""

        Select Case INT_ACCION
            Case 2
                ' LID_LOCAL gets its value from OBTENER_ID before the insert, and every line
                ' insert and the final cleanup below use it as the visit ID.
                LID_LOCAL = OBTENER_ID("TBL_CLIENTES_BONOS_VISITAS", "ID")
                STR_SQL = "INSERT INTO TBL_CLIENTES_BONOS_VISITAS (ID_USUARIO, ID_BONO, FECHA, OBSERVACIONES, ELIMINADO)"
                STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_BONO & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_FECHA.Text, INT_FORMATOS.FECHA_CORTA, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_OBSERVACIONES.Text, INT_FORMATOS.TEXTO, 2) & ",0)"
            Case 1
                STR_SQL = "UPDATE TBL_CLIENTES_BONOS_VISITAS"
                STR_SQL = STR_SQL & " SET FECHA = " & SQL_FORMATO(DTP_FECHA.Text, INT_FORMATOS.FECHA_CORTA, 2)
                STR_SQL = STR_SQL & " ,OBSERVACIONES = " & SQL_FORMATO(TXT_OBSERVACIONES.Text, INT_FORMATOS.TEXTO, 2)
                STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End Select

        ' If the header fails, the lines are not touched and the form stays open.
        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        End If

        'LINEAS: LAS QUE YA ESTABAN SE ACTUALIZAN, LAS NUEVAS SE INSERTAN Y LAS QUITADAS DEL GRID SE ELIMINAN
        Dim STR_IDS As String = "0"
        ' Every row of the grid is visited, including rows the user added by hand.
        For I As Integer = 0 To GRID_LINEAS.Rows.Count - 1
            ' Skips the grid's empty new-row placeholder.
            If GRID_LINEAS.Rows(I).IsNewRow Then Continue For
            ' Rows whose code never resolved to a reference are not saved; if they had a line ID,
            ' the cleanup below soft-deletes it.
            If LNG_FILTRO(GRID_LINEAS.Item(1, I).Value) = 0 Then Continue For

            Dim LID_COD As Long = LNG_FILTRO(GRID_LINEAS.Item(0, I).Value)
            ' A line is updated only if its ID is still a line of this visit for this user;
            ' proposed lines carry ID 0 and fall through to the insert.
            If LID_COD > 0 And LNG_SCALAR("SELECT COUNT(*) FROM TBL_REFERENCIAS_SESIONES WHERE ID = " & LID_COD & " AND ID_VISITA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then
                STR_SQL = " UPDATE TBL_REFERENCIAS_SESIONES SET"
                STR_SQL = STR_SQL & " ID_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(1, I).Value.ToString, INT_FORMATOS.ENTERO, 2) & ","
                STR_SQL = STR_SQL & " CODIGO = " & SQL_FORMATO(GRID_LINEAS.Item(2, I).Value.ToString, INT_FORMATOS.TEXTO, 2) & ","
                STR_SQL = STR_SQL & " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(3, I).Value.ToString, INT_FORMATOS.TEXTO, 2) & ","
                STR_SQL = STR_SQL & " CANTIDAD = " & SQL_FORMATO(GRID_LINEAS.Item(4, I).Value.ToString, INT_FORMATOS.ENTERO, 2)
                STR_SQL = STR_SQL & " WHERE ID = " & LID_COD & " AND ID_USUARIO = " & LID_LOGIN
            Else
                ' The ID from OBTENER_ID replaces LID_COD so that STR_IDS records the line for the
                ' cleanup step.
                LID_COD = OBTENER_ID("TBL_REFERENCIAS_SESIONES", "ID")
                STR_SQL = " INSERT INTO TBL_REFERENCIAS_SESIONES (ID_USUARIO, ID_VISITA, ID_REFERENCIA, CODIGO, DESCRIPCION, CANTIDAD, ELIMINADO)"
                STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(1, I).Value.ToString, INT_FORMATOS.ENTERO, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(2, I).Value.ToString, INT_FORMATOS.TEXTO, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(3, I).Value.ToString, INT_FORMATOS.TEXTO, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(4, I).Value.ToString, INT_FORMATOS.ENTERO, 2) & ",0)"
            End If

            ' A failure stops the loop: lines already written stay, and the cleanup step does not
            ' run.
            If Not SQL_QUERY(STR_SQL, "", "") Then
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA SESION ...", MsgBoxStyle.Exclamation)
                Return False
            End If
            STR_IDS = STR_IDS & "," & LID_COD
        Next

        STR_SQL = "UPDATE TBL_REFERENCIAS_SESIONES SET ELIMINADO = 1 WHERE ID_VISITA = " & LID_LOCAL & " AND ID NOT IN (" & STR_IDS & ") AND ID_USUARIO = " & LID_LOGIN
        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA SESION ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' After a successful save the form is in edit mode, so saving again updates instead of
        ' inserting twice.
        INT_ACCION = 1
        Return True
    End Function

    Private Function VALIDAR_CONTROLES() As Boolean
        ' EndEdit commits the cell being edited, which also runs CellEndEdit, so the grid holds
        ' its final values before the total and the save.
        GRID_LINEAS.EndEdit()
        CALCULAR_TOTALES()

        ' Only OBSERVACIONES is required; the grid lines are not checked here.
        If TXT_OBSERVACIONES.Text.Trim = "" Then
            MsgBox("EL CAMPO OBSERVACIONES NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_OBSERVACIONES.Focus()
            Return False
        End If
        Return True
    End Function

    'BUSCA LA REFERENCIA DEL CODIGO ESCRITO Y PONE SU DESCRIPCION Y PVP
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit
        Dim INT_FILA As Integer = e.RowIndex
        Select Case e.ColumnIndex
            ' Column 2 is the code column; both sides are upper-cased, so the lookup ignores case.
            Case 2
                Dim STR_CODIGO As String = GRID_LINEAS.Item("Referencia", INT_FILA).Value
                If STR_CODIGO Is Nothing Then Exit Sub
                Dim STR_SQL As String = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND UPPER(CODIGO) = " & SQL_FORMATO(STR_CODIGO, INT_FORMATOS.TEXTO, 2).ToString.ToUpper
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                End If
                Dim LID_REFERENCIA As Long = LNG_SCALAR(STR_SQL, "", "")
                ' An unknown code clears only the code cell; the other cells of the row keep their
                ' previous values.
                If LID_REFERENCIA = 0 Then
                    GRID_LINEAS.Item("Referencia", INT_FILA).Value = ""
                    Exit Sub
                End If
                PONER_REFERENCIA(INT_FILA, LID_REFERENCIA)
            Case 4
                ' A quantity that LNG_FILTRO reads as 0 is set to 1 before the total is
                ' recalculated.
                If LNG_FILTRO(GRID_LINEAS.Item("Cantidad", INT_FILA).Value) = 0 Then GRID_LINEAS.Item("Cantidad", INT_FILA).Value = "1"
                CALCULAR_TOTALES()
        End Select
    End Sub

    Private Sub PONER_REFERENCIA(ByVal INT_FILA As Integer, ByVal LID_REFERENCIA As Long)
        GRID_LINEAS.Item("Id_referencia", INT_FILA).Value = LID_REFERENCIA
        ' The code is read back from the table, so the stored spelling replaces what was typed.
        GRID_LINEAS.Item("Referencia", INT_FILA).Value = STR_SCALAR(SQL_REFERENCIA("CODIGO", LID_REFERENCIA), "", "")
        GRID_LINEAS.Item("Nombre", INT_FILA).Value = STR_SCALAR(SQL_REFERENCIA("DESCRIPCION", LID_REFERENCIA), "", "")
        ' A quantity already set is kept; only an empty or zero quantity becomes 1.
        If LNG_FILTRO(GRID_LINEAS.Item("Cantidad", INT_FILA).Value) = 0 Then GRID_LINEAS.Item("Cantidad", INT_FILA).Value = "1"
        GRID_LINEAS.Item("Pvp", INT_FILA).Value = STR_FORMATO(STR_SCALAR(SQL_REFERENCIA("PVP", LID_REFERENCIA), "", ""), INT_FORMATOS.MONEDA, 2)
        CALCULAR_TOTALES()
    End Sub

    Private Sub GRID_LINEAS_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim t_Text As TextBox = CType(e.Control, TextBox)
            ' DataGridView reuses its editing TextBox across cells, so autocomplete must be
            ' switched off again for every column except the code column.
            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                t_Text.AutoCompleteCustomSource = ACSC
                t_Text.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                t_Text.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else
                t_Text.AutoCompleteMode = AutoCompleteMode.None
                t_Text.AutoCompleteSource = AutoCompleteSource.None
            End If
            ' Removing the handler before adding it keeps a single KeyDown subscription, since
            ' this event fires each time a cell enters edit mode.
            RemoveHandler t_Text.KeyDown, AddressOf VALIDAR_KEYDOWN
            AddHandler t_Text.KeyDown, AddressOf VALIDAR_KEYDOWN
        End If
    End Sub

    'F2 EN LA DESCRIPCION BUSCA LA REFERENCIA POR SU NOMBRE
    Private Sub VALIDAR_KEYDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only F2 pressed while editing column 3 (the description) goes on to the search.
        If GRID_LINEAS.CurrentCell.ColumnIndex <> 3 Or e.KeyCode <> Keys.F2 Then Exit Sub
        GRID_LINEAS.EndEdit()
        Dim STR_STR As String = STR_FILTRO(GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value)
        ' The search matches the typed text anywhere in DESCRIPCION, with quotes doubled, and is
        ' limited to the user's rows in CS_REFERENCIAS.
        Dim STR_SQL As String = "SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND DESCRIPCION LIKE '%" & STR_STR.Replace("'", "''") & "%' AND ID_USUARIO = " & LID_LOGIN
        FRM_SELECCION.FICHA(STR_SQL, "BUSCAR REFERENCIA")
        Dim lid_buscado As Long = FRM_SELECCION.ID_BUSCADO
        ' Only an ID above 0 is put into the current row.
        If lid_buscado > 0 Then PONER_REFERENCIA(GRID_LINEAS.CurrentRow.Index, lid_buscado)
    End Sub

    Private Sub GRID_LINEAS_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles GRID_LINEAS.UserDeletedRow
        CALCULAR_TOTALES()
    End Sub

    Private Sub CALCULAR_TOTALES()
        Dim dbl_gran_Total As Double = 0.0
        For I As Integer = 0 To GRID_LINEAS.Rows.Count - 1
            ' The total is the sum of quantity (column 4) times PVP (column 5); e.g. rows 2 ×
            ' 10.50 and 1 × 5.00 give 26.00.
            dbl_gran_Total = dbl_gran_Total + LNG_FILTRO(GRID_LINEAS.Rows(I).Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.Rows(I).Cells(5).Value)
        Next
        TXT_PRECIO_VALORADO.Text = STR_FORMATO(dbl_gran_Total.ToString, INT_FORMATOS.MONEDA, 2)
    End Sub

End Class
