''' <summary>
''' Maintains the logged-in user's list of IVA rates in TBL_AUX_TIPO_IVA, and every query filters on
''' LID_LOGIN and ELIMINADO = 0 so deleted rows stay hidden. LID_LOCAL and INT_ACCION carry the
''' state shared between handlers: a grid click loads a row in edit mode, Nuevo switches to new
''' mode, and LIMPIAR resets both to 0, reloads the grid and disables the buttons. Guardar runs
''' VALIDAR_CONTROLES before it builds an INSERT or UPDATE chosen by INT_ACCION, and Eliminar only
''' marks the row as deleted. The form cannot be closed until one row is marked as default, and that
''' row's ID is then stored in LID_IVA_DEFECTO.
''' </summary>
Public Class FRM_AUX_IVA
    Dim LID_LOCAL As Long = 0                               'Identificador del IVA
    Dim INT_ACCION As Integer = 0                           '1.-Editar, 2.-Nueva


    Private Sub FRM_AUX_IVA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        If Not BLN_SEG(INT_BLNSEG.AUXILIARES) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            ' Dispose closes the form during Load, and Exit Sub stops LIMPIAR from running on it.
            Me.Dispose()
            Exit Sub
        End If
        ' With BLN_SEG(INT_BLNSEG.SOLOLECTURA) set, the form opens read-only.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
            CMD_NUEVO.Enabled = False
        End If
        ' BLN_SEG(INT_BLNSEG.ELIMINARADMIN) keeps Eliminar disabled here and in every place it is re-enabled.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If
        ' LIMPIAR fills the grid and leaves INT_ACCION at 0, so Guardar and Eliminar stay disabled
        ' until a row is picked or Nuevo is pressed.
        LIMPIAR()
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Dim strSQL As String = ""
        strSQL = "SELECT COUNT(*) FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO  = " & LID_LOGIN & " AND DEFECTO = 1 "
        ' Closing needs at least one non-deleted default row for this user; with none, the form
        ' stays open.
        If LNG_SCALAR(strSQL) < 1 Then
            MsgBox("DEBE MARCAR 1 REGISTRO COMO DEFECTO")
            Exit Sub
        End If
        'MARCAMOS EL IVA POR DEFECTO
        LID_IVA_DEFECTO = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN)
        Me.Dispose()
    End Sub

    Private Sub GRID_IVA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GRID_IVA.Click
        ' Any error while loading the row is caught and ignored, so the fields are left as far as
        ' they were filled.
        Try
            If GRID_IVA.Rows.Count < 1 Then Exit Sub
            LID_LOCAL = LNG_FILTRO(GRID_IVA.CurrentRow.Cells("ID").Value)       'El FILTRO LO USO COMO CONVERSOR A LNG, YA QUE EL CELLS NOS DEVUELVE UN STR.
            ' A 0 from the conversion means there is no usable ID, so the form keeps its previous
            ' mode.
            If LID_LOCAL = 0 Then Exit Sub
            INT_ACCION = 1                                                      'EDITAR
            If Not BLN_SEG(INT_BLNSEG.ELIMINARADMIN) And Not BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then CMD_ELIMINAR.Enabled = True
            CMD_GUARDAR.Enabled = Not BLN_SEG(INT_BLNSEG.SOLOLECTURA)
            ' Setting TXT_VALOR fires TXT_VALOR_TextChanged, which overwrites the description with
            ' the rate plus " %"; the next line must come after it so the stored description wins.
            TXT_VALOR.Text = STR_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO  = " & LID_LOGIN & " AND ID = " & LID_LOCAL)
            TXT_DESCRIPCION.Text = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO  = " & LID_LOGIN & " AND ID = " & LID_LOCAL)
            CHK_DEFECTO.Checked = CBool(STR_SCALAR("SELECT DEFECTO FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO  = " & LID_LOGIN & " AND ID = " & LID_LOCAL))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        LIMPIAR()
        INT_ACCION = 2                                      'NUEVO REGISTRO
        ' Eliminar is enabled in new mode too, but CMD_ELIMINAR_Click only deletes when INT_ACCION
        ' is 1, so here it just clears the form.
        If Not BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then CMD_ELIMINAR.Enabled = True
        CMD_GUARDAR.Enabled = True
        TXT_VALOR.Focus()
    End Sub

    Private Sub LIMPIAR()
        INT_ACCION = 0
        LID_LOCAL = 0
        LLENAR_GRID(GRID_IVA, "SELECT ID, VALOR, DESCRIPCION, DEFECTO FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO  = " & LID_LOGIN)
        ' Clearing TXT_VALOR triggers TextChanged and puts " %" into the description, so the
        ' description is cleared after it.
        TXT_VALOR.Text = ""
        TXT_DESCRIPCION.Text = ""
        CHK_DEFECTO.Checked = False
        CMD_ELIMINAR.Enabled = False
        CMD_GUARDAR.Enabled = False
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        Dim strSQL As String = ""
        If Not VALIDAR_CONTROLES() Then Exit Sub
        strSQL = "SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND VALOR = " & LNG_FILTRO(TXT_VALOR.Text)
        If LNG_SCALAR(strSQL) > 0 And INT_ACCION = 2 Then
            strSQL = "UPDATE TBL_AUX_TIPO_IVA SET ELIMINADO = 0 WHERE ID = " & LNG_SCALAR(strSQL) & " AND ID_USUARIO  = " & LID_LOGIN
        Else
            ' INT_ACCION chooses the statement: 2 inserts a row owned by LID_LOGIN with ELIMINADO
            ' 0, and 1 updates the row in LID_LOCAL, limited to the same user.
            Select Case INT_ACCION
                Case 2 'NUEVO REGISTRO
                    strSQL = "INSERT INTO TBL_AUX_TIPO_IVA (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) "
                    strSQL = strSQL & "VALUES ("
                    strSQL = strSQL & LID_LOGIN & ","
                    strSQL = strSQL & SQL_FORMATO(TXT_VALOR.Text, 2, 2) & ","
                    strSQL = strSQL & SQL_FORMATO(TXT_DESCRIPCION.Text, 6, 2) & ","
                    strSQL = strSQL & BOOL_FORMATO(CHK_DEFECTO.Checked) & ",0)"

                Case 1 'MODIFICAR
                    strSQL = "UPDATE TBL_AUX_TIPO_IVA SET "
                    strSQL = strSQL & " VALOR = " & SQL_FORMATO(TXT_VALOR.Text, 2, 2) & ","
                    strSQL = strSQL & " DESCRIPCION = " & SQL_FORMATO(TXT_DESCRIPCION.Text, 6, 2) & ","
                    strSQL = strSQL & " DEFECTO = " & BOOL_FORMATO(CHK_DEFECTO.Checked)
                    strSQL = strSQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            End Select
        End If
        If Not SQL_QUERY(strSQL) Then
            MsgBox("ERROR GUARDANDO REGISTRO")
        End If
        ' LIMPIAR runs whether or not the query succeeded, so the grid is reloaded and the entered
        ' values are dropped.
        LIMPIAR()
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim strSQL As String = ""
        If INT_ACCION = 1 Then
            ' Any answer but Yes, including Cancel, clears the form without deleting.
            If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) <> MsgBoxResult.Yes Then
                LIMPIAR()
                Exit Sub
            End If
            ' Deletion is soft: ELIMINADO = 1 hides the row from every query on this form while it
            ' stays in the table.
            strSQL = "UPDATE TBL_AUX_TIPO_IVA SET ELIMINADO = 1 WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            If Not SQL_QUERY(strSQL) Then
                MsgBox("ERROR ELIMINADO DEL REGISTRO")
            End If
        End If
        LIMPIAR()
    End Sub

    Private Function VALIDAR_CONTROLES() As Boolean
        Dim strSQL As String = ""
        ' Only the rate is trimmed, so a description made only of spaces passes this check.
        If TXT_DESCRIPCION.Text = "" Or TXT_VALOR.Text.Trim = "" Then
            MsgBox("DEBE RELLENAR LA DESCRIPCION DEL IVA")
            TXT_DESCRIPCION.Focus()
            VALIDAR_CONTROLES = False
            Exit Function
        End If
        'VALIDAMOS EL CAMPO 'VALOR' NO SE REPITA
        strSQL = "SELECT COUNT(*) FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND VALOR = " & LNG_FILTRO(TXT_VALOR.Text)
        ' In edit mode the row itself is excluded, so saving row 5 with its own rate of 21 counts
        ' 0, while a rate of 21 held by another row is refused.
        If INT_ACCION = 1 Then strSQL = strSQL & " AND ID <> " & LID_LOCAL
        If LNG_SCALAR(strSQL) > 0 Then
            MsgBox("YA EXISTE 1 REGISTRO CON ESTE VALOR")
            TXT_VALOR.Focus()
            VALIDAR_CONTROLES = False
            Exit Function
        End If
        'VALIDAMOS QUE EXISTA SOLO 1 REGISTO COMO DEFECTO
        If CHK_DEFECTO.Checked Then
            ' This runs only when the box is ticked, so unticking the current default passes here,
            ' and Salir later insists that a default exists.
            strSQL = "SELECT COUNT(*) FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN
            If INT_ACCION = 1 Then strSQL = strSQL & " AND ID <> " & LID_LOCAL
            If LNG_SCALAR(strSQL) > 0 Then
                MsgBox("YA HAY 1 REGISTROS MARCADOS COMO DEFECTO, DESMARQUELO PARA PODER MARCAR OTRO")
                CHK_DEFECTO.Checked = False
                CHK_DEFECTO.Focus()
                VALIDAR_CONTROLES = False
                Exit Function
            End If
        End If
        VALIDAR_CONTROLES = True
    End Function

    Private Sub TXT_VALOR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_VALOR.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","                  ' si pulsan el punto, les cambiamos por comas
        ' Digits, backspace (Chr(8)), the comma and Ctrl+C (Chr(3)) pass; any other key is
        ' replaced by Chr(0) so nothing is typed.
        If Not IsNumeric(e.KeyChar) And Not (e.KeyChar = Chr(8) Or e.KeyChar = ",") And Not (e.KeyChar = Chr(3)) Then e.KeyChar = Chr(0)
        If e.KeyChar = "," Then
            ' A comma is refused in an empty box or when the text already holds one, so "12,5" can
            ' be typed but "1,2,3" cannot.
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = Chr(0)
            If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub TXT_VALOR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_VALOR.TextChanged
        ' Every change to the rate rebuilds the description, e.g. "21" gives "21 %", so a
        ' hand-typed description is lost on the next rate edit.
        TXT_DESCRIPCION.Text = TXT_VALOR.Text.Trim & " %"
    End Sub
End Class
