''' <summary>
''' Edits one exploration record for a client (reason for the visit, area examined, advised
''' treatment and notes), stored in TBL_CLIENTES_EXPLORACION and limited to the logged-in user. The
''' caller runs Ficha with action 1 to edit an existing ID or action 2 to create one. Ficha stores
''' the mode, client and record ID in the fields, clears the controls, loads the record in mode 1
''' and shows the form modally. While editing, PageUp and PageDown step through the same client's
''' non-deleted records through CARGAR, which also moves LID_LOCAL, so a later save or delete acts
''' on the record being shown. Saving checks that the reason is filled, then runs an UPDATE or
''' INSERT built from the controls and closes the form on success; deleting sets ELIMINADO = 1 in
''' mode 1 and only closes the form in mode 2.
''' </summary>
Public Class FRM_CLIENTES_EXPLORACION

    'FICHA DE EXPLORACION DEL CLIENTE (MOTIVO DE LA CONSULTA, ZONA EXPLORADA Y TRATAMIENTO ACONSEJADO)

    Private INT_ACCION As Integer
    ''' <summary>
    ''' ID of the record on screen, and 0 for a new one; CARGAR overwrites it, so it is the target
    ''' of GUARDAR and of the delete button.
    ''' </summary>
    Private LID_LOCAL As Long = 0
    Private LID_CLIENTE As Long = 0

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    'teclas de movimientos
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim STR_SQL As String = ""
        ' Navigation only works in edit mode with a loaded record; any other key, or any key in
        ' new mode, falls through to the base class and keeps its normal behaviour.
        If INT_ACCION = 1 And LID_LOCAL > 0 Then
            ' For key messages WParam carries the Windows virtual key code, which is checked here
            ' instead of keyData.
            Select Case msg.WParam.ToInt32()
                Case &H21 'REPAG
                    ' Filtering on ID below the current one and sorting by ID DESC gives the
                    ' nearest earlier record; with IDs 4, 7 and 9 and 7 shown, it returns 4, and
                    ' deleted records are skipped.
                    STR_SQL = "SELECT TOP 1 ID FROM TBL_CLIENTES_EXPLORACION WHERE ELIMINADO = 0 AND ID < " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY ID DESC"
                    Dim I_ID_ANT As Long = LNG_SCALAR(STR_SQL, "", "")
                    ' A result of 0, or one not below the current ID, leaves the record as it is,
                    ' but the key is still consumed by Return True.
                    If I_ID_ANT < LID_LOCAL And I_ID_ANT > 0 Then CARGAR(I_ID_ANT)
                    Return True
                Case &H22 'AV PAG
                    STR_SQL = "SELECT TOP 1 ID FROM TBL_CLIENTES_EXPLORACION WHERE ELIMINADO = 0 AND ID > " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY ID"
                    Dim I_ID_SIG As Long = LNG_SCALAR(STR_SQL, "", "")
                    If I_ID_SIG > LID_LOCAL And I_ID_SIG > 0 Then CARGAR(I_ID_SIG)
                    Return True
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub FRM_CLIENTES_EXPLORACION_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        ' Dispose inside Load closes the form before it is shown, and Exit Sub skips the button
        ' setup.
        If Not BLN_SEG(INT_BLNSEG.CLIENTES) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
        End If
        ' This flag disables only delete, so saving stays available.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If
    End Sub

    'MOSTRAR EL FORMULARIO
    Public Sub Ficha(ByVal sACCION As Integer, ByVal ID_CLIENTE As Long, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        LID_CLIENTE = ID_CLIENTE
        LIMPIAR()
        Select Case sACCION
            Case 1 'modificar
                CARGAR(LID_LOCAL)
            Case 2 'nuevo
                DTP_FECHA.Focus()
        End Select
        ' ShowDialog blocks the caller until one of the buttons disposes the form.
        Me.ShowDialog()
    End Sub

    Private Sub LIMPIAR()
        DTP_FECHA.Value = Today
        TXT_MOTIVO.Text = ""
        TXT_ZONA.Text = ""
        TXT_TRATAMIENTO.Text = ""
        TXT_ANOTACIONES.Text = ""
    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        Dim STR_SQL As String = ""
        ' Set before the query, so save and delete target this ID even if the load below fails.
        LID_LOCAL = LID
        STR_SQL = "SELECT * FROM TBL_CLIENTES_EXPLORACION WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        ' Any error from the service is swallowed, and the controls keep their cleared or previous
        ' values.
        Try
            Dim TPVW As New SoldaVioWs.Services
            TPVW.Url = STR_SERVIDOR & "/Services.asmx"
            Dim dt As DataTable = TPVW.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            With dt.CreateDataReader
                While .Read()
                    If .Item("FECHA") IsNot DBNull.Value Then
                        DTP_FECHA.Text = STR_FORMATO(.Item("FECHA").ToString.Trim, 1, 2)
                    End If
                    TXT_MOTIVO.Text = STR_FORMATO(.Item("MOTIVO").ToString.Trim, 6, 2)
                    TXT_ZONA.Text = STR_FORMATO(.Item("ZONA").ToString.Trim, 6, 2)
                    TXT_TRATAMIENTO.Text = STR_FORMATO(.Item("TRATAMIENTO").ToString.Trim, 6, 2)
                    TXT_ANOTACIONES.Text = STR_FORMATO(.Item("ANOTACIONES").ToString.Trim, 6, 2)
                End While
                .Close()
            End With
            TPVW.Dispose()
            TPVW = Nothing
        Catch EX As Exception
        End Try
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If Not VALIDAR_CONTROLES() Then Exit Sub
        GUARDAR()
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_SQL As String = ""
        Select Case INT_ACCION
            Case 2
                Me.Dispose()
            Case 1
                ' Only Yes deletes; No and Cancel both leave the record and the form as they are.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    ' Soft delete, which the PageUp and PageDown queries skip through ELIMINADO =
                    ' 0.
                    STR_SQL = "UPDATE TBL_CLIENTES_EXPLORACION SET ELIMINADO = 1 WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(STR_SQL, "", "") Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
                End If
        End Select
    End Sub

    Private Sub GUARDAR()
        Dim STR_SQL As String = ""
        Select Case INT_ACCION
            Case 1 'modificando
                STR_SQL = "UPDATE TBL_CLIENTES_EXPLORACION SET"
                STR_SQL &= " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL &= " MOTIVO = " & SQL_FORMATO(TXT_MOTIVO.Text, 6, 2) & ","
                STR_SQL &= " ZONA = " & SQL_FORMATO(TXT_ZONA.Text, 6, 2) & ","
                STR_SQL &= " TRATAMIENTO = " & SQL_FORMATO(TXT_TRATAMIENTO.Text, 6, 2) & ","
                STR_SQL &= " ANOTACIONES = " & SQL_FORMATO(TXT_ANOTACIONES.Text, 6, 2)
                ' ID_USUARIO in the WHERE clause keeps the update to the logged-in user's rows.
                STR_SQL &= " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            Case 2 'nuevo
                STR_SQL = " INSERT INTO TBL_CLIENTES_EXPLORACION (ID_CLIENTE, ID_USUARIO, FECHA, MOTIVO, ZONA, TRATAMIENTO, ANOTACIONES, ELIMINADO)"
                ' The client comes from Ficha, and ELIMINADO starts at 0 so navigation finds the
                ' new record.
                STR_SQL &= " VALUES (" & LID_CLIENTE & "," & LID_LOGIN & ","
                STR_SQL &= SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_MOTIVO.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_ZONA.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_TRATAMIENTO.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_ANOTACIONES.Text, 6, 2) & ",0)"
        End Select

        ' If the query fails, the form stays open with the typed data so the user can retry.
        If SQL_QUERY(STR_SQL, "", "") Then
            Me.Dispose()
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Function VALIDAR_CONTROLES() As Boolean
        ' Only MOTIVO is required, and text made only of spaces counts as empty.
        If TXT_MOTIVO.Text.Trim = "" Then MsgBox("EL CAMPO MOTIVO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS") : TXT_MOTIVO.Focus() : Return False
        Return True
    End Function

End Class
