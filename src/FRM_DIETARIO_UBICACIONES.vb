''' <summary>
''' Edits one location of TBL_DIETARIO_UBICACIONES, which is a name and a colour. Ficha records the
''' mode (1 for detail, 2 for new) and the row ID, then loads or clears the fields before opening
''' the form modally. GUARDAR writes the row and CMD_ELIMINAR soft-deletes it, and both close the
''' form by disposing it. The colour is stored as the signed ARGB integer from ToArgb and read back
''' with Color.FromArgb.
''' </summary>
Public Class FRM_DIETARIO_UBICACIONES
    ''' <summary>
    ''' Mode set by Ficha: 1 edits the row LID_LOCAL and 2 creates a new one. GUARDAR and
    ''' CMD_ELIMINAR branch on it, and GUARDAR sets it to 1 after a successful write.
    ''' </summary>
    Dim INT_ACCION As Integer
    Dim LID_LOCAL As Long

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_DIETARIO_UBICACIONES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        ' Both DIETARIO and AUXILIARES are required. If either one is missing, the form is
        ' disposed before the user can do anything.
        If BLN_SEG(INT_BLNSEG.DIETARIO) = False Or BLN_SEG(INT_BLNSEG.AUXILIARES) = False Then MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. " & _
            "Disculpe las molestias.") : Me.Dispose() : Exit Sub
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            CMD_GUARDAR.Enabled = False
            CMD_ELIMINAR.Enabled = False
        End If
        ' ELIMINARADMIN turns off only the delete button, even for a user who is not read-only.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = True Then CMD_ELIMINAR.Enabled = False
    End Sub

    ''' <summary>
    ''' Load, and with it the access check, runs only when ShowDialog is reached. By then the fields
    ''' have already been filled or cleared here.
    ''' </summary>
    Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID

        ' Any other value leaves the controls as designed and still shows the form.
        Select Case sACCION
            Case 1
                'Detalle
                Call CARGAR(LID)

            Case 2
                'Nuevo
                TXT_UBICACION.Text = ""
                LBL_COLOR.BackColor = Color.White
        End Select

        Me.ShowDialog()

    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        Dim SQL As String
        Dim TBL_TABLA As DataTable
        Dim RES_RESULTADO As DataTableReader

        ' The row must belong to LID_LOGIN. If no row matches, the fields keep what they had.
        SQL = "SELECT * FROM TBL_DIETARIO_UBICACIONES " & _
               "WHERE ID = " & LID & " AND " & _
               "ID_USUARIO = " & LID_LOGIN

        ' Any failure while fetching leaves the fields unchanged, and no message is shown.
        Try
            Dim INT_WS As New SoldaVioWs.Services
            INT_WS.Url = STR_SERVIDOR + "/Services.asmx"
            TBL_TABLA = INT_WS.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)

            RES_RESULTADO = TBL_TABLA.CreateDataReader

            While RES_RESULTADO.Read
                TXT_UBICACION.Text = RES_RESULTADO("UBICACION").ToString
                'EL COLOR SE GUARDA COMO ARGB, IGUAL QUE LO LEE EL DIETARIO
                LBL_COLOR.BackColor = Color.FromArgb(CInt(LNG_FILTRO(RES_RESULTADO("COLOR").ToString)))
            End While

            RES_RESULTADO.Close()
            INT_WS.Dispose()
            INT_WS = Nothing

        Catch AS_EXCEPTION As Exception

        End Try
    End Sub

    Private Sub CMD_COLOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_COLOR.Click
        ' The dialog opens on the current colour. Cancel keeps that colour.
        DLG_COLOR.Color = LBL_COLOR.BackColor
        If DLG_COLOR.ShowDialog = Windows.Forms.DialogResult.OK Then LBL_COLOR.BackColor = DLG_COLOR.Color
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' Only the name is checked, because the label always holds some colour.
        If TXT_UBICACION.Text.Trim = "" Then
            MsgBox("DEBE INTRODUCIR UN NOMBRE PARA LA UBICACION")
            TXT_UBICACION.Focus()
            Exit Sub
        End If

        ' If the save fails, the form stays open so the user can try again.
        If GUARDAR() = True Then Me.Dispose()

    End Sub

    Private Function GUARDAR() As Boolean
        Dim SQL As String : SQL = "" : GUARDAR = False

        Select Case INT_ACCION
            Case 1
                SQL = "UPDATE TBL_DIETARIO_UBICACIONES SET "
                SQL += " UBICACION = " & SQL_FORMATO(TXT_UBICACION.Text, 6, 2) & ","
                ' ToArgb is a signed Int32, so it is written as a plain number. For example,
                ' opaque white is written as -1.
                SQL += " COLOR = " & LBL_COLOR.BackColor.ToArgb
                SQL += " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

            Case 2
                SQL = " INSERT INTO TBL_DIETARIO_UBICACIONES (ID_USUARIO, UBICACION, COLOR, ELIMINADO) "
                SQL += " VALUES (" & LID_LOGIN & ","
                SQL += SQL_FORMATO(TXT_UBICACION.Text, 6, 2) & ","
                SQL += LBL_COLOR.BackColor.ToArgb & ",0)"

        End Select

        If SQL_QUERY(SQL, "", "") = False Then
            MsgBox("ERROR GUARDANDO LA UBICACION ...", MsgBoxStyle.Exclamation) : Exit Function
        Else
            INT_ACCION = 1 : GUARDAR = True
        End If

    End Function

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim SQL As String

        If MsgBox("SE VA A ELIMINAR LA UBICACION. ¿ESTA SEGURO DE CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Select Case INT_ACCION
                ' A new location has nothing stored yet, so confirming simply closes the form.
                Case 2
                    Me.Dispose()

                Case 1
                    ' The row is kept and only flagged with ELIMINADO = 1.
                    SQL = "UPDATE TBL_DIETARIO_UBICACIONES SET ELIMINADO = 1 " & _
                    " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(SQL, "", "") = False Then
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation) : Exit Sub
                    Else
                        Me.Dispose()
                    End If
            End Select

        End If
    End Sub

End Class
