''' <summary>
''' Maintains the logged-in user's provinces in TBL_AUX_PROVINCIAS, using the same idle, edit and
''' new modes as the towns form. Clicking a grid row loads that province for editing, and Nuevo
''' starts a new one. Guardar validates the name and writes it, then LIMPIAR reloads the grid and
''' returns to idle. Deleting sets ELIMINADO = 1, and saving a new province whose name matches a
''' deleted one revives that row instead of inserting a new one.
''' </summary>
Public Class FRM_AUX_PROVINCIAS
    Dim LID_LOCAL As Long = 0                               'Identificador de la provincia
    Dim INT_ACCION As Integer = 0                           '1.-Editar, 2.-Nueva

    Private Sub FRM_AUX_PROVINCIAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        ' Without the auxiliaries right the form is disposed during Load, and LIMPIAR never runs.
        If Not BLN_SEG(INT_BLNSEG.AUXILIARES) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
            CMD_NUEVO.Enabled = False
        End If
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If
        LIMPIAR()
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Only the name is reloaded, from the row whose ID is in the grid's ID column. A 0 ID leaves
    ''' the mode and the buttons as they were.
    ''' </summary>
    Private Sub GRID_PROVINCIAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GRID_PROVINCIAS.Click
        Try
            If GRID_PROVINCIAS.Rows.Count < 1 Then Exit Sub
            LID_LOCAL = LNG_FILTRO(GRID_PROVINCIAS.CurrentRow.Cells("ID").Value)
            If LID_LOCAL = 0 Then Exit Sub
            INT_ACCION = 1                                                      'EDITAR
            If Not BLN_SEG(INT_BLNSEG.ELIMINARADMIN) And Not BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then CMD_ELIMINAR.Enabled = True
            If Not BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then CMD_GUARDAR.Enabled = True
            TXT_PROVINCIA.Text = STR_SCALAR("SELECT PROVINCIA FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0 AND ID_USUARIO  = " & LID_LOGIN & " AND ID = " & LID_LOCAL)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        ' LIMPIAR would reset the mode to 0, so mode 2 is set after it.
        LIMPIAR()
        INT_ACCION = 2                                      'NUEVO REGISTRO
        If Not BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then CMD_ELIMINAR.Enabled = True
        CMD_GUARDAR.Enabled = True
        TXT_PROVINCIA.Focus()
    End Sub

    ''' <summary>
    ''' The grid click and Nuevo are the only ways out of the idle state this leaves, because they
    ''' are the only places that set INT_ACCION to 1 or 2.
    ''' </summary>
    Private Sub LIMPIAR()
        INT_ACCION = 0
        LID_LOCAL = 0
        LLENAR_GRID(GRID_PROVINCIAS, "SELECT ID, PROVINCIA FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0 AND ID_USUARIO  = " & LID_LOGIN & " ORDER BY PROVINCIA")
        TXT_PROVINCIA.Text = ""
        CMD_ELIMINAR.Enabled = False
        CMD_GUARDAR.Enabled = False
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        Dim strSQL As String = ""
        If Not VALIDAR_CONTROLES() Then Exit Sub
        'SI LA PROVINCIA YA EXISTIO Y SE ELIMINO, SE RECUPERA
        strSQL = "SELECT ID FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 1 AND ID_USUARIO = " & LID_LOGIN & " AND PROVINCIA = " & SQL_FORMATO(TXT_PROVINCIA.Text, 6, 2)
        ' The revival applies only to new records: renaming an existing province to a deleted name
        ' falls through to a plain UPDATE. For example, if a province with this name was deleted
        ' as ID 12, a new one sets ELIMINADO = 0 on row 12 instead of adding a row. The scalar
        ' query runs a second time to get the ID for the UPDATE.
        If LNG_SCALAR(strSQL) > 0 And INT_ACCION = 2 Then
            strSQL = "UPDATE TBL_AUX_PROVINCIAS SET ELIMINADO = 0 WHERE ID = " & LNG_SCALAR(strSQL) & " AND ID_USUARIO  = " & LID_LOGIN
        Else
            Select Case INT_ACCION
                Case 2 'NUEVO REGISTRO
                    strSQL = "INSERT INTO TBL_AUX_PROVINCIAS (ID_USUARIO, PROVINCIA, ELIMINADO) "
                    strSQL = strSQL & "VALUES (" & LID_LOGIN & "," & SQL_FORMATO(TXT_PROVINCIA.Text, 6, 2) & ",0)"

                Case 1 'MODIFICAR
                    strSQL = "UPDATE TBL_AUX_PROVINCIAS SET "
                    strSQL = strSQL & " PROVINCIA = " & SQL_FORMATO(TXT_PROVINCIA.Text, 6, 2)
                    strSQL = strSQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            End Select
        End If
        ' A failure is only reported, and LIMPIAR reloads the grid either way.
        If Not SQL_QUERY(strSQL) Then
            MsgBox("ERROR GUARDANDO REGISTRO")
        End If
        LIMPIAR()
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim strSQL As String = ""
        ' Only a province loaded in edit mode is deleted, and any answer other than Yes clears the
        ' form. The towns grid joins provinces without checking ELIMINADO, so towns pointing at
        ' this province still show its name.
        If INT_ACCION = 1 Then
            If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) <> MsgBoxResult.Yes Then
                LIMPIAR()
                Exit Sub
            End If
            strSQL = "UPDATE TBL_AUX_PROVINCIAS SET ELIMINADO = 1 WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            If Not SQL_QUERY(strSQL) Then
                MsgBox("ERROR ELIMINADO DEL REGISTRO")
            End If
        End If
        LIMPIAR()
    End Sub

    ''' <summary>
    ''' The duplicate count only looks at non-deleted rows, so a deleted name passes here, and
    ''' Guardar then revives that row. In edit mode the edited row itself is excluded from the
    ''' count.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        Dim strSQL As String = ""
        If TXT_PROVINCIA.Text.Trim = "" Then
            MsgBox("DEBE RELLENAR EL NOMBRE DE LA PROVINCIA")
            TXT_PROVINCIA.Focus()
            Return False
        End If
        'VALIDAMOS QUE LA PROVINCIA NO SE REPITA
        strSQL = "SELECT COUNT(*) FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND PROVINCIA = " & SQL_FORMATO(TXT_PROVINCIA.Text, 6, 2)
        If INT_ACCION = 1 Then strSQL = strSQL & " AND ID <> " & LID_LOCAL
        If LNG_SCALAR(strSQL) > 0 Then
            MsgBox("YA EXISTE 1 REGISTRO CON ESTA PROVINCIA")
            TXT_PROVINCIA.Focus()
            Return False
        End If
        Return True
    End Function
End Class
