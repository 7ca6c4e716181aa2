''' <summary>
''' Moves stock of one reference from one centre to another within the current group, and lets the
''' user undo past moves. FICHA must be called first: it stores the reference, fills both centre
''' lists and the history grid, then blocks in ShowDialog while the handlers work on that stored
''' reference. Saving writes a transfer row plus two opposite inventory movements in one batch.
''' Double-clicking a history row reverses those movements and flags the transfer as eliminated.
''' Each change re-reads the history grid, and saving also re-reads both stock boxes.
''' </summary>
Public Class FRM_REFERENCIAS_TRASPASAR
    Private LID_REFERENCIA As Long

    Private Sub FRM_REFERENCIAS_TRASPASAR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '//ASIGNAMOS EL COLOR DE FONDO A LOS FORMULARIOS 
        Call MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)
    End Sub

    Public Sub FICHA(ByVal ID_REFERENCIA As Long)
        Dim SQL As String
        ' The reference is stored before the combos are filled, so any stock lookup raised while
        ' they fill already uses it.
        LID_REFERENCIA = ID_REFERENCIA
        SQL = "SELECT * FROM TBL_GRUPOS_USUARIOS WHERE ELIMINADO  = 0 AND REFERENCIAS = 1 AND ID_GRUPO = " & LID_GRUPO
        ' Both combos get the same list, so either centre can be origin or destination. The shown
        ' value is DESCRIPCION and the underlying value is ID_USUARIO, so a centre is identified
        ' by a user id.
        MOD_ACCESO_DATOS.LLENAR_COMBO(Me.CMB_CENTRO1, SQL, "DESCRIPCION", "ID_USUARIO")
        MOD_ACCESO_DATOS.LLENAR_COMBO(Me.CMB_CENTRO2, SQL, "DESCRIPCION", "ID_USUARIO")

        ' Preselects the logged-in user's own centre as the origin by matching its description
        ' text.
        SQL = "SELECT DESCRIPCION FROM TBL_GRUPOS_USUARIOS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID_GRUPO = " & LID_GRUPO
        Me.CMB_CENTRO1.Text = MOD_ACCESO_DATOS.STR_SCALAR(SQL, "", "")

        'LLENA EL HISTORIAL DE TRASPASOS
        Call MOD_ACCESO_DATOS.LLENAR_GRID(Me.GRID_VENDIDAS, "SELECT * FROM CS_TRASPASOS_HISTORIAL WHERE ID_GRUPO = " & LID_GRUPO & " ORDER BY ID DESC", True, "", "")

        LBL_REFERENCIA.Text = "Referencia:" & MOD_ACCESO_DATOS.STR_SCALAR("SELECT CODIGO + ' - ' + DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & ID_REFERENCIA & " AND ID_GRUPO = " & LID_GRUPO, "", "")
        ' Modal, so this call returns only after CMD_SALIR disposes the form.
        Me.ShowDialog()
    End Sub

    Private Sub GRID_VENDIDAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_VENDIDAS.DoubleClick
        Dim SQL As String = ""
        '//SI GRID_VENDIDAS.ROWS.COUNT<1 TERMINAMOS
        Try
            If Me.GRID_VENDIDAS.Rows.Count < 1 Then
                Exit Sub
            End If
            ' Reads the ID column of the selected history row. If there is no current row, the
            ' exception is caught below and reported.
            Dim LID_HISTORIAL As Long = LNG_FILTRO(Me.GRID_VENDIDAS.CurrentRow.Cells("ID").Value)

            If MsgBox("¿ESTA SEGURO QUE DESEA ELIMINAR LA LINEA DE TRASPASO?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            ' The transfer is marked ELIMINADO rather than removed, scoped to the current group,
            ' and opposite movements return the quantity to both centres.
            SQL = "INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO) " & _
            "SELECT ORIGEN, CURRENT_TIMESTAMP, ID_REFERENCIA, CANTIDAD, " & SQL_FORMATO("Traspaso de stock", 6, 2) & ", 0 FROM TBL_TRASPASOS " & _
            "WHERE ELIMINADO = 0 AND ID_GRUPO = " & LID_GRUPO & " AND ID = " & LID_HISTORIAL & ";"
            ' Reverses the save: the origin gets +CANTIDAD back and the destination gets
            ' -CANTIDAD. For a move of 5 from centre 3 to centre 7, this gives 3 +5 and 7 -5, so
            ' the net change is zero.
            SQL = SQL & "INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO) " & _
            "SELECT DESTINO, CURRENT_TIMESTAMP, ID_REFERENCIA, CANTIDAD * -1, " & SQL_FORMATO("Traspaso de stock", 6, 2) & ", 0 FROM TBL_TRASPASOS " & _
            "WHERE ELIMINADO = 0 AND ID_GRUPO = " & LID_GRUPO & " AND ID = " & LID_HISTORIAL & ";"
            ' The UPDATE must come after both INSERTs. Their SELECTs only match rows with
            ' ELIMINADO = 0, so flagging first would add no movements. For the same reason,
            ' deleting an already-eliminated transfer adds nothing.
            SQL = SQL & "UPDATE TBL_TRASPASOS SET ELIMINADO = 1 " & _
            "WHERE ID_GRUPO = " & LID_GRUPO & " AND ID = " & LID_HISTORIAL
            '
            If Not SQL_QUERY(SQL, "", "") Then
                MsgBox("ERROR ELIMINANDO LA LINEA DE TRASPASO")
                Exit Sub
            End If
            'LLENA EL HISTORIAL DE TRASPASOS
            Call MOD_ACCESO_DATOS.LLENAR_GRID(Me.GRID_VENDIDAS, "SELECT * FROM CS_TRASPASOS_HISTORIAL WHERE ID_GRUPO = " & LID_GRUPO & " ORDER BY ID DESC", True, "", "")

        Catch ex As Exception
            MsgBox("ERROR ELIMINANDO LA LINEA DE TRASPASO: " & ex.Message)
        End Try
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        Dim SQL As String = ""
        Dim LID_DEPOSITO1 As String = COMBO_FORMATO(Me.CMB_CENTRO1)
        Dim LID_DEPOSITO2 As String = COMBO_FORMATO(Me.CMB_CENTRO2)
        ' Rejects the same centre as both ends, which would produce two movements that cancel out.
        If LID_DEPOSITO1 = LID_DEPOSITO2 Then
            MsgBox("NO PUEDE SELECCIONAR EL MISMO CENTRO PARA REALIZAR LOS TRASPASOS")
            Exit Sub
        End If

        ' A quantity that filters to zero is refused before any SQL is built.
        If LNG_FILTRO(Me.TXT_STOCK.Text) = 0 Then
            MsgBox("DEBE INTRODUCIR LA CANTIDAD A TRASPASAR")
            Exit Sub
        End If

        ' All three statements are joined with semicolons and sent in one SQL_QUERY call.
        SQL = "INSERT INTO TBL_TRASPASOS (FECHA, ID_GRUPO, ORIGEN, DESTINO, ID_REFERENCIA, CANTIDAD, ELIMINADO) " & _
        "VALUES (" & _
        "CURRENT_TIMESTAMP," & LID_GRUPO & "," & COMBO_FORMATO(Me.CMB_CENTRO1) & "," & COMBO_FORMATO(Me.CMB_CENTRO2) & "," & _
        LID_REFERENCIA & "," & LNG_FILTRO(Me.TXT_STOCK.Text) & ",0);"

        ' Origin receives the negated quantity and destination (next statement) the positive one.
        ' Moving 5 from centre 3 to centre 7 writes -5 for 3 and +5 for 7.
        SQL = SQL & "INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO)" & _
        " VALUES (" & COMBO_FORMATO(Me.CMB_CENTRO1) & ",CURRENT_TIMESTAMP," & LID_REFERENCIA & "," & LNG_FILTRO(Me.TXT_STOCK.Text) * -1 & "," & _
        SQL_FORMATO("Traspaso de stock", 6, 2) & ",0);"

        SQL = SQL & "INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO)" & _
        " VALUES (" & COMBO_FORMATO(Me.CMB_CENTRO2) & ",CURRENT_TIMESTAMP," & LID_REFERENCIA & "," & LNG_FILTRO(Me.TXT_STOCK.Text) & "," & _
        SQL_FORMATO("Traspaso de stock", 6, 2) & ",0)"


        '// TRATAMOS LA INCIDENCIA
        If Not SQL_QUERY(SQL, "", "") Then
            ' On failure the grid and the stock boxes are left unrefreshed.
            MsgBox("NO SE HA PODIDO COMPLETAR EL TRASPASO")
            Exit Sub
        Else
            'LLENA EL HISTORIAL DE TRASPASOS
            Call MOD_ACCESO_DATOS.LLENAR_GRID(Me.GRID_VENDIDAS, "SELECT * FROM CS_TRASPASOS_HISTORIAL WHERE ID_GRUPO = " & LID_GRUPO & " ORDER BY ID DESC", True, "", "")

            ' Re-reads both centres' quantities so the boxes show the totals after the movements.
            Me.TXT_STOCK1.Text = MOD_ACCESO_DATOS.LNG_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_USUARIO = " & _
            COMBO_FORMATO(Me.CMB_CENTRO1) & " AND ID_REFERENCIA = " & LID_REFERENCIA, "", "")

            Me.TXT_STOCK2.Text = MOD_ACCESO_DATOS.LNG_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_USUARIO = " & _
            COMBO_FORMATO(Me.CMB_CENTRO2) & " AND ID_REFERENCIA = " & LID_REFERENCIA, "", "")
        End If
    End Sub

    Private Sub CMB_CENTRO1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_CENTRO2.SelectedValueChanged, CMB_CENTRO1.SelectedValueChanged
        ' One handler serves both combos and picks the box to update by the control's Name, so
        ' renaming a combo stops its box from refreshing.
        Select Case DirectCast(sender, ComboBox).Name
            Case "CMB_CENTRO1"
                Me.TXT_STOCK1.Text = MOD_ACCESO_DATOS.LNG_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_USUARIO = " & _
                COMBO_FORMATO(Me.CMB_CENTRO1) & " AND ID_REFERENCIA = " & LID_REFERENCIA, "", "")
            Case "CMB_CENTRO2"
                Me.TXT_STOCK2.Text = MOD_ACCESO_DATOS.LNG_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_USUARIO = " & _
                COMBO_FORMATO(Me.CMB_CENTRO2) & " AND ID_REFERENCIA = " & LID_REFERENCIA, "", "")
        End Select
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the form ends ShowDialog and returns control to FICHA's caller.
        MyBase.Dispose()
    End Sub
End Class
