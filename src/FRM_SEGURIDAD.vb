''' <summary>
''' Lists the logged-in account's non-deleted users in a grid and opens a detail form to add or edit
''' them. Load first checks the admin flag and disposes the form without loading data if it is not
''' set. Adding a user is allowed only while the current user count is below the account's
''' contracted limit. Both adding and double-click editing reload the grid afterwards. Escape or the
''' exit button dispose the form.
''' </summary>
Public Class FRM_SEGURIDAD

    Private Sub FRM_SEGURIDAD_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Clears the selection the grid gives its first row, so no user appears preselected.
        If GRID.RowCount > 0 Then GRID.Rows(0).Selected = False
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim keyValue As Integer
        ' The key code is read from the message's WParam rather than from keyData.
        keyValue = CType(msg.WParam.ToInt32(), Integer)
        Select Case keyValue
            Case System.Windows.Forms.Keys.Escape
                Me.Dispose()
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ' MODIFICAR ACTUALIZAR EL FORMULARIO
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds a bit to the window class style while keeping the base style bits.
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property
    Private Sub FRM_SEGURIDAD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If BLN_SEG(INT_BLNSEG.ADMIN) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ASIGNAR_COLOR_FORM(Me)
        CARGAR_GRID_USUARIOS()
    End Sub
    Private Sub CARGAR_GRID_USUARIOS()
        Dim strSql As String = ""
        Dim lngRegistros As Long = 0

        ' The password column shows a fixed mask and ADMIN is a constant 0, so the stored values
        ' are never loaded into the grid.
        strSql = " SELECT ID, USUARIO, 'XXX-XXX' AS CLAVE, 0 AS ADMIN "
        strSql = strSql & " FROM TBL_SEGURIDAD WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        lngRegistros = LLENAR_GRID(GRID, strSql, True, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)

        ' For example, 7 users gives "07" and 123 stays "123".
        TXT_REGISTROS.Text = "NÚMERO DE USUARIOS : " & lngRegistros.ToString.PadLeft(2, "0")
    End Sub
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        Dim strSql As String
        Dim lngDato1 As Long = 0
        Dim lngDato2 As Long = 0

        strSql = "SELECT COUNT(*) FROM TBL_SEGURIDAD WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        lngDato1 = LNG_SCALAR(strSql, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)

        strSql = "SELECT USUARIOS FROM TBL_DATOS_CONTROL WHERE ELIMINADO = 0 AND ID = " & LID_LOGIN
        lngDato2 = LNG_SCALAR(strSql, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)

        ' With 5 active users and a limit of 5, the add is refused.
        If lngDato1 >= lngDato2 Then
            MsgBox("EL MAXIMO NUMERO DE USUARIOS CONTRATADO ES DE: " & lngDato2 & " PONGASE EN CONTACTO CON MIROTIX. TELF:600000000")
            Exit Sub
        End If


        FRM_SEGURIDAD_DETALLE.Ficha(2, 0)
        CARGAR_GRID_USUARIOS()

    End Sub
    Private Sub GRID_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID.DoubleClick
        Dim lngID As Long

        Try
            If GRID.Rows.Count < 1 Then Exit Sub

            ' Zero or negative IDs are ignored, so no detail form opens.
            lngID = LNG_FILTRO(GRID.CurrentRow.Cells.Item("ID").Value)
            If lngID > 0 Then
                FRM_SEGURIDAD_DETALLE.Ficha(1, lngID)
                CARGAR_GRID_USUARIOS()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
