''' <summary>
''' Form for viewing, adding, editing and soft-deleting one client's laser session records in
''' TBL_CLIENTES_LASER, always filtered to the logged-in user through LID_LOGIN. Callers use Ficha:
''' action 1 edits record LID and action 2 inserts a new one. Ficha sets the shared fields
''' INT_ACCION, LID_LOCAL and LID_CLIENTE, clears the controls, loads the record when editing, and
''' shows the form modally. In edit mode, PageUp and PageDown move through the client's other
''' non-deleted records via CARGAR, which updates LID_LOCAL so later saves and deletes act on the
''' record on screen. Save validates and then runs an UPDATE or INSERT chosen by INT_ACCION; delete
''' only marks ELIMINADO; each closes the form on success.
''' </summary>
Public Class FRM_CLIENTES_LASER

    'IMPORTANTE: SESIONES DE LASER CLIENTES

    Dim INT_ACCION As Integer
    ''' <summary>
    ''' Id of the record on screen. 0 means no record is loaded, which turns off page navigation.
    ''' </summary>
    Dim LID_LOCAL As Long = 0
    ''' <summary>
    ''' Client whose records are browsed, and the client a new record is attached to on insert.
    ''' </summary>
    Dim LID_CLIENTE As Long = 0


    Private Sub FRM_CLIENTES_LASER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ASIGNAR_COLOR_FORM(Me)

        '//SI EL USUARIO NO TIENE ACCESO A LA VTNA SE CIERRA
        If BLN_SEG(INT_BLNSEG.CLIENTES) = False Then MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.") : Me.Dispose() : Exit Sub

        '//CONTROL DE ACCESO
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then Me.CMD_ELIMINAR.Enabled = False : Me.CMD_GUARDAR.Enabled = False
        ' This second flag disables only the delete button, leaving save as the read-only check
        ' set it.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = True Then Me.CMD_ELIMINAR.Enabled = False

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Dim SQL_STR As String
        Dim LNG_ID As Long
        SQL_STR = ""
        ' Navigation works only while editing a loaded record; in every other case the keys get
        ' the form's normal handling.
        If (Not INT_ACCION = 1) Or (LID_LOCAL = 0) Then Return MyBase.ProcessCmdKey(msg, keyData)

        ' For key-down messages WParam holds the virtual key code, so it can be compared with the
        ' Keys values.
        Select Case msg.WParam.ToInt32

            Case Keys.PageUp

                ' Previous record: the highest ID below the current one for the same client and
                ' user, skipping deleted rows. With IDs 5, 8 and 12 and the current ID 8, this
                ' returns 5.
                SQL_STR = "SELECT TOP 1 ID FROM TBL_CLIENTES_LASER WHERE ID < " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND (ELIMINADO = 0 OR ELIMINADO IS NULL) ORDER BY ID DESC"
                LNG_ID = LNG_SCALAR(SQL_STR, "", "")
                ' A result that is 0 or not below the current ID leaves the form unchanged. The
                ' key is consumed either way.
                If LNG_ID < LID_LOCAL And LNG_ID > 0 Then CARGAR(LNG_ID)
                Return True

            Case Keys.PageDown

                ' Next record: the lowest ID above the current one, with the same filters. From 8
                ' in the example above it returns 12.
                SQL_STR = "SELECT TOP 1 ID FROM TBL_CLIENTES_LASER WHERE ID > " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND (ELIMINADO = 0 OR ELIMINADO IS NULL) ORDER BY ID"
                LNG_ID = LNG_SCALAR(SQL_STR, "", "")
                If LNG_ID > LID_LOCAL And LNG_ID > 0 Then CARGAR(LNG_ID)
                Return True

            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)

        End Select
    End Function

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' The fields must be set before LIMPIAR and CARGAR run, because CARGAR and later saves read
    ''' them.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, ByVal ID_CLIENTE As Long, Optional ByVal LID As Long = 0)

        INT_ACCION = sACCION
        LID_LOCAL = LID
        LID_CLIENTE = ID_CLIENTE

        LIMPIAR()

        Select Case sACCION
            Case 1
                CARGAR(LID_LOCAL)
            Case 2
                DTP_FECHA.Focus()

        End Select

        ' Blocks until the form is disposed by save, delete or exit.
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' Resets the controls so an insert starts blank, with the date set to today.
    ''' </summary>
    Private Sub LIMPIAR()

        DTP_FECHA.Value = Today
        Me.TXT_SESION.Text = ""
        Me.TXT_ZONA.Text = ""
        Me.TXT_JCM2.Text = ""
        Me.TXT_PASADAS.Text = ""
        Me.TXT_SEGUNDOS.Text = ""
        Me.TXT_HISTORIAL.Text = ""
        Me.TXT_OBSERVACIONES_LASER.Text = ""

    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        ' Save is enabled again on each load because a failed load disables it.
        Me.CMD_GUARDAR.Enabled = Not BLN_SEG(INT_BLNSEG.SOLOLECTURA)

        '//CARGAMOS DATOS

        Dim SQL_STR As String = ""
        ' Updating LID_LOCAL here lets navigation, save and delete follow the record just loaded.
        LID_LOCAL = LID

        ' If no row matches, the loop does not run and the controls keep their previous values.
        SQL_STR = "SELECT * FROM TBL_CLIENTES_LASER WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        Try

            Dim FW_SERVICIO As New SoldaVioWs.Services
            FW_SERVICIO.Url = STR_SERVIDOR + "/Services.asmx"
            Dim dt As Data.DataTable = FW_SERVICIO.DB_DATATABLE(SQL_STR, STR_TOKEN, STR_BD)
            Dim dr As Data.DataTableReader = dt.CreateDataReader
            While dr.Read
                If Not dr.Item("FECHA") Is DBNull.Value Then
                    ' A null date leaves the date picker as it was.
                    Me.DTP_FECHA.Text = STR_FORMATO(dr.Item("FECHA").ToString.Trim, 1, 2)
                End If
                Me.TXT_SESION.Text = STR_FORMATO(dr.Item("SESION").ToString.Trim, 6, 2)
                Me.TXT_ZONA.Text = STR_FORMATO(dr.Item("ZONA").ToString.Trim, 6, 2)
                Me.TXT_JCM2.Text = STR_FORMATO(dr.Item("JCM2").ToString.Trim, 6, 2)
                Me.TXT_PASADAS.Text = STR_FORMATO(dr.Item("PASADAS").ToString.Trim, 6, 2)
                Me.TXT_SEGUNDOS.Text = STR_FORMATO(dr.Item("SEGUNDOS").ToString.Trim, 6, 2)
                Me.TXT_HISTORIAL.Text = STR_FORMATO(dr.Item("HISTORIAL").ToString.Trim, 6, 2)
                Me.TXT_OBSERVACIONES_LASER.Text = STR_FORMATO(dr.Item("OBSERVACIONES").ToString.Trim, 6, 2)
            End While
            dr.Close()
            FW_SERVICIO.Dispose()
            FW_SERVICIO = Nothing


        Catch ex As Exception
            MsgBox("ERROR CARGANDO: " & ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly)
            ' With the load failed, saving is blocked so the unloaded fields can't be written over
            ' the record.
            Me.CMD_GUARDAR.Enabled = False
        End Try

    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click

        '//GUARDAR CAMBIOS

        If Not VALIDAR_LASER() Then Exit Sub

        GUARDAR()

    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click

        '//BORRAMOS
        Dim SQL_STR As String = ""
        ' In insert mode delete just closes the form, since nothing has been stored yet.
        Select Case INT_ACCION
            Case 2
                Me.Dispose()            '//si estaba insertando, nos salimos
            Case 1
                ' Only Yes goes ahead; No and Cancel leave the record as it is.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    ' A soft delete: the row stays in the table, but the navigation queries skip
                    ' it because ELIMINADO is 1.
                    SQL_STR = "UPDATE TBL_CLIENTES_LASER SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(SQL_STR, "", "") Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly)
                    End If
                End If
        End Select

    End Sub

    Private Sub GUARDAR()

        '//Ejecutamos la SQL correspondiente en cada momento
        Dim SQL_STR As String = ""

        Select Case INT_ACCION
            Case 1          '//EDICION DE UN REGISTRO EXISTENTE
                SQL_STR = "UPDATE TBL_CLIENTES_LASER SET"
                SQL_STR &= " FECHA = " & SQL_FORMATO(Me.DTP_FECHA.Text, 1, 2) & ","
                ' SESION, PASADAS and SEGUNDOS are written with format code 7, and these are the
                ' same three fields the key filter limits to digits; the other text fields use 6.
                SQL_STR &= " SESION = " & SQL_FORMATO(Me.TXT_SESION.Text, 7, 2) & ","
                SQL_STR &= " ZONA = " & SQL_FORMATO(Me.TXT_ZONA.Text, 6, 2) & ","
                SQL_STR &= " JCM2 = " & SQL_FORMATO(Me.TXT_JCM2.Text, 6, 2) & ","
                SQL_STR &= " PASADAS = " & SQL_FORMATO(Me.TXT_PASADAS.Text, 7, 2) & ","
                SQL_STR &= " SEGUNDOS = " & SQL_FORMATO(Me.TXT_SEGUNDOS.Text, 7, 2) & ","
                SQL_STR &= " HISTORIAL = " & SQL_FORMATO(Me.TXT_HISTORIAL.Text, 6, 2) & ","
                SQL_STR &= " OBSERVACIONES = " & SQL_FORMATO(Me.TXT_OBSERVACIONES_LASER.Text, 6, 2)
                ' The user filter keeps an edit from touching another user's row even when it has
                ' the same ID.
                SQL_STR &= " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

            Case 2          '//INSERCION DE UN NUEVO REGISTRO

                SQL_STR = " INSERT INTO TBL_CLIENTES_LASER (ID_CLIENTE, ID_USUARIO, FECHA, SESION, ZONA, JCM2, PASADAS, SEGUNDOS, HISTORIAL, OBSERVACIONES, ELIMINADO) VALUES ("
                ' The new row belongs to LID_CLIENTE and the current user and has ELIMINADO 0, so
                ' it shows up in navigation.
                SQL_STR &= LID_CLIENTE & "," & LID_LOGIN & ","
                SQL_STR &= SQL_FORMATO(Me.DTP_FECHA.Text, 1, 2) & ","
                SQL_STR &= SQL_FORMATO(Me.TXT_SESION.Text, 7, 2) & ","
                SQL_STR &= SQL_FORMATO(Me.TXT_ZONA.Text, 6, 2) & ","
                SQL_STR &= SQL_FORMATO(Me.TXT_JCM2.Text, 6, 2) & ","
                SQL_STR &= SQL_FORMATO(Me.TXT_PASADAS.Text, 7, 2) & ","
                SQL_STR &= SQL_FORMATO(Me.TXT_SEGUNDOS.Text, 7, 2) & ","
                SQL_STR &= SQL_FORMATO(Me.TXT_HISTORIAL.Text, 6, 2) & ","
                SQL_STR &= SQL_FORMATO(Me.TXT_OBSERVACIONES_LASER.Text, 6, 2) & ",0)"
        End Select

        ' Success disposes the form, which returns control from ShowDialog in Ficha.
        If SQL_QUERY(SQL_STR, "", "") Then
            Me.Dispose()
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly)
        End If

    End Sub

    Private Function VALIDAR_LASER() As Boolean

        VALIDAR_LASER = False

        ' Only SESION and ZONA are required. A value made only of spaces still passes, because
        ' only an exact empty string is rejected.
        If Me.TXT_SESION.Text = "" Then MsgBox("EL CAMPO SESION NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "ERROR: FALTAN DATOS") : Me.TXT_SESION.Focus() : Exit Function
        If Me.TXT_ZONA.Text = "" Then MsgBox("EL CAMPO ZONA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "ERROR: FALTAN DATOS") : Me.TXT_ZONA.Focus() : Exit Function
        VALIDAR_LASER = True


    End Function
    Private Sub TXT_SESION_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_SESION.KeyPress, TXT_PASADAS.KeyPress, TXT_SEGUNDOS.KeyPress

        ' Typing is limited to numeric characters, backspace (8) and character 3, which is the
        ' Ctrl+C character.
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = ChrW(8) And Not e.KeyChar = ChrW(3) Then
            ' Setting the character to Nothing turns it into character 0, which discards the
            ' keystroke.
            e.KeyChar = Nothing
        End If

    End Sub
End Class
