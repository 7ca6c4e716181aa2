''' <summary>
''' Maintains the logged-in user's list of towns in TBL_AUX_POBLACIONES, where each town has a
''' postal code, a name and a province. The form keeps two pieces of state: the selected row's ID
''' and a mode (0 idle, 1 editing, 2 new). Clicking a grid row switches to edit mode and reloads the
''' fields from the database. Nuevo switches to new mode, and Guardar validates the fields and then
''' inserts or updates according to the mode. Every finished action calls LIMPIAR, which reloads the
''' grid and returns the form to idle with save and delete disabled. Deleting only sets ELIMINADO =
''' 1, and every query also filters on the user's ID.
''' </summary>
Public Class FRM_AUX_POBLACIONES
    ''' <summary>
    ''' Zero means no town is selected. The grid click sets it, LIMPIAR resets it, and the UPDATE
    ''' and soft-delete statements use it in their WHERE clause.
    ''' </summary>
    Dim LID_LOCAL As Long = 0                               'Identificador de la poblacion
    ''' <summary>
    ''' LIMPIAR leaves this at 0, and Guardar and delete are disabled in that state.
    ''' CMD_ELIMINAR_Click only deletes when the mode is 1.
    ''' </summary>
    Dim INT_ACCION As Integer = 0                           '1.-Editar, 2.-Nueva

    Private Sub FRM_AUX_POBLACIONES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        ' Without the auxiliaries right the form disposes itself during Load, and Exit Sub skips
        ' filling the combo and the grid.
        If Not BLN_SEG(INT_BLNSEG.AUXILIARES) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' The read-only right disables every button that writes, and ELIMINARADMIN disables delete
        ' only. The grid click checks both rights again when it turns the buttons back on.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
            CMD_NUEVO.Enabled = False
        End If
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If
        ' The province combo is filled before LIMPIAR runs, because LIMPIAR sets the combo's
        ' SelectedValue.
        LLENAR_COMBO(CMB_ID_PROVINCIA, "SELECT ID, PROVINCIA FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " ORDER BY PROVINCIA", "PROVINCIA", "ID")
        LIMPIAR()
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub GRID_POBLACIONES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GRID_POBLACIONES.Click
        Try
            If GRID_POBLACIONES.Rows.Count < 1 Then Exit Sub
            ' The ID comes from the grid's ID column through LNG_FILTRO. A result of 0 ends the
            ' handler before the mode or the buttons change.
            LID_LOCAL = LNG_FILTRO(GRID_POBLACIONES.CurrentRow.Cells("ID").Value)
            If LID_LOCAL = 0 Then Exit Sub
            INT_ACCION = 1                                                      'EDITAR
            ' LIMPIAR left both buttons disabled. Here delete is enabled only when neither
            ' ELIMINADMIN nor read-only applies, and save only when read-only does not apply.
            If Not BLN_SEG(INT_BLNSEG.ELIMINARADMIN) And Not BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then CMD_ELIMINAR.Enabled = True
            If Not BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then CMD_GUARDAR.Enabled = True
            ' Each field gets its own scalar query on the same ID and user filter. The province is
            ' set through SelectedValue, so the combo selects the entry whose value is that
            ' province ID.
            TXT_CODIGO_POSTAL.Text = STR_SCALAR("SELECT CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO  = " & LID_LOGIN & " AND ID = " & LID_LOCAL)
            TXT_POBLACION.Text = STR_SCALAR("SELECT POBLACION FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO  = " & LID_LOGIN & " AND ID = " & LID_LOCAL)
            CMB_ID_PROVINCIA.SelectedValue = LNG_SCALAR("SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO  = " & LID_LOGIN & " AND ID = " & LID_LOCAL)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        ' LIMPIAR resets the mode to 0, so it must run before the mode is set to 2. Pressing
        ' delete in this mode only clears the form, because CMD_ELIMINAR_Click acts on mode 1
        ' alone.
        LIMPIAR()
        INT_ACCION = 2                                      'NUEVO REGISTRO
        If Not BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then CMD_ELIMINAR.Enabled = True
        CMD_GUARDAR.Enabled = True
        TXT_CODIGO_POSTAL.Focus()
    End Sub

    ''' <summary>
    ''' Returns the form to idle by zeroing both state fields and reloading the grid with the user's
    ''' non-deleted towns, sorted by postal code. The province name is LEFT JOINed, so a town whose
    ''' province row is missing still appears, with an empty province.
    ''' </summary>
    Private Sub LIMPIAR()
        INT_ACCION = 0
        LID_LOCAL = 0
        LLENAR_GRID(GRID_POBLACIONES, "SELECT A.ID, A.CODIGO_POSTAL, A.POBLACION, B.PROVINCIA FROM TBL_AUX_POBLACIONES A " & _
                    " LEFT JOIN TBL_AUX_PROVINCIAS B ON A.ID_PROVINCIA = B.ID " & _
                    " WHERE A.ELIMINADO = 0 AND A.ID_USUARIO  = " & LID_LOGIN & " ORDER BY A.CODIGO_POSTAL")
        TXT_CODIGO_POSTAL.Text = ""
        TXT_POBLACION.Text = ""
        CMB_ID_PROVINCIA.SelectedValue = -1
        CMD_ELIMINAR.Enabled = False
        CMD_GUARDAR.Enabled = False
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        Dim strSQL As String = ""
        If Not VALIDAR_CONTROLES() Then Exit Sub
        ' The mode chooses the statement: 2 inserts a new town owned by the logged-in user with
        ' ELIMINADO = 0, and 1 rewrites the three fields of LID_LOCAL. The UPDATE also requires
        ' the user's ID to match.
        Select Case INT_ACCION
            Case 2 'NUEVO REGISTRO
                strSQL = "INSERT INTO TBL_AUX_POBLACIONES (ID_PROVINCIA, ID_USUARIO, POBLACION, CODIGO_POSTAL, ELIMINADO) "
                strSQL = strSQL & "VALUES (" & COMBO_FORMATO(CMB_ID_PROVINCIA) & "," & LID_LOGIN & ","
                strSQL = strSQL & SQL_FORMATO(TXT_POBLACION.Text, 6, 2) & ","
                strSQL = strSQL & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2) & ",0)"

            Case 1 'MODIFICAR
                strSQL = "UPDATE TBL_AUX_POBLACIONES SET "
                strSQL = strSQL & " ID_PROVINCIA = " & COMBO_FORMATO(CMB_ID_PROVINCIA) & ","
                strSQL = strSQL & " POBLACION = " & SQL_FORMATO(TXT_POBLACION.Text, 6, 2) & ","
                strSQL = strSQL & " CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2)
                strSQL = strSQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End Select
        If Not SQL_QUERY(strSQL) Then
            MsgBox("ERROR GUARDANDO REGISTRO")
        End If
        ' LIMPIAR runs whether or not the query succeeded, so the grid always shows what the
        ' database now holds.
        LIMPIAR()
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim strSQL As String = ""
        ' Only an existing town in edit mode is deleted. Answering No, choosing Cancel or closing
        ' the box just clears the form.
        If INT_ACCION = 1 Then
            If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) <> MsgBoxResult.Yes Then
                LIMPIAR()
                Exit Sub
            End If
            'LOS CLIENTES, PROVEEDORES Y LA EMPRESA GUARDAN EL ID, ASI QUE SOLO SE MARCA COMO ELIMINADA
            strSQL = "UPDATE TBL_AUX_POBLACIONES SET ELIMINADO = 1 WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            If Not SQL_QUERY(strSQL) Then
                MsgBox("ERROR ELIMINADO DEL REGISTRO")
            End If
        End If
        LIMPIAR()
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure, which focuses the field at fault. The
    ''' postal code must be numeric and at least five characters long, so "2800" fails and "28001"
    ''' passes. Text pasted into the box reaches this check even though the KeyPress filter blocks
    ''' non-digit keys.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        Dim strSQL As String = ""
        If Not IsNumeric(TXT_CODIGO_POSTAL.Text) Or TXT_CODIGO_POSTAL.Text.Length < 5 Then
            MsgBox("EL CAMPO CODIGO POSTAL DEBE SER NUMERICO Y DE 5 CIFRAS ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_CODIGO_POSTAL.Focus()
            Return False
        End If
        If TXT_POBLACION.Text.Trim = "" Then
            MsgBox("DEBE RELLENAR EL NOMBRE DE LA POBLACION")
            TXT_POBLACION.Focus()
            Return False
        End If
        ' The province value, in the form COMBO_FORMATO writes into the SQL, must read as a
        ' positive number.
        If LNG_FILTRO(COMBO_FORMATO(CMB_ID_PROVINCIA)) <= 0 Then
            MsgBox("DEBE SELECCIONAR LA PROVINCIA DE LA POBLACION")
            CMB_ID_PROVINCIA.Focus()
            Return False
        End If
        'VALIDAMOS QUE LA POBLACION NO SE REPITA CON EL MISMO CODIGO POSTAL
        strSQL = "SELECT COUNT(*) FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        strSQL = strSQL & " AND CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2)
        strSQL = strSQL & " AND POBLACION = " & SQL_FORMATO(TXT_POBLACION.Text, 6, 2)
        ' When editing, the edited row is left out of the count, so saving a town unchanged does
        ' not match itself. For example, editing ID 7 counts only other rows with the same code
        ' and name.
        If INT_ACCION = 1 Then strSQL = strSQL & " AND ID <> " & LID_LOCAL
        If LNG_SCALAR(strSQL) > 0 Then
            MsgBox("YA EXISTE 1 REGISTRO CON ESTA POBLACION Y CODIGO POSTAL")
            TXT_POBLACION.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub TXT_CODIGO_POSTAL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_CODIGO_POSTAL.KeyPress
        ' Only digits, Backspace and Ctrl+C (character 3) get through. Any other key is replaced
        ' by character 0 to drop it, which also blocks Ctrl+V.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ChrW(3) Then e.KeyChar = ChrW(0)
    End Sub
End Class
