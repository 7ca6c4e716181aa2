''' <summary>
''' Edits a single stock adjustment entry in TBL_REFERENCIAS_INVENTARIO for one product reference.
''' Callers open it through Ficha, which stores the action (1 edit, 2 new), the entry ID and the
''' reference ID. Ficha then loads the reference's code and description and, for edits, the existing
''' row, before showing the form modally. Load runs only then, checks permissions and may dispose
''' the form at once. Saving writes an UPDATE or INSERT chosen by INT_ACCION, deleting flags the row
''' with ELIMINADO = 1, and every successful write disposes the form, which returns control to
''' Ficha's caller.
''' </summary>
Public Class FRM_REFERENCIAS_INVENTARIO
    ''' <summary>
    ''' 1 edits an existing entry and 2 creates a new one. It is set only by Ficha and read by
    ''' GUARDAR and the delete button.
    ''' </summary>
    Private INT_ACCION As Integer
    ''' <summary>
    ''' ID of the TBL_REFERENCIAS_INVENTARIO row being edited; it stays 0 when creating.
    ''' </summary>
    Private LID_LOCAL As Long = 0
    Private LID_REFERENCIA As Long = 0

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_REFERENCIAS_INVENTARIO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        ' Load runs inside ShowDialog, after Ficha has already filled the fields. Without STOCK
        ' permission the form is disposed before the user can act.
        If Not BLN_SEG(INT_BLNSEG.STOCK) Then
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

    'MOSTRAR EL FORMULARIO
    Public Sub Ficha(ByVal sACCION As Integer, ByVal ID_REFERENCIA As Long, Optional ByVal LID As Long = 0)
        ' These fields must be set before CARGAR_REFERENCIA and CARGAR run, because both read
        ' them.
        INT_ACCION = sACCION
        LID_LOCAL = LID
        LID_REFERENCIA = ID_REFERENCIA
        CARGAR_REFERENCIA()
        Select Case sACCION
            Case 1 'modificar
                CARGAR(LID_LOCAL)
            Case 2 'nuevo
                DTP_FECHA.Value = Today
                TXT_CANTIDAD.Text = ""
                TXT_DESCRIPCION.Text = "REGULARIZACION DEL STOCK"
        End Select
        ' Blocks until the form is disposed by a button or by a successful save.
        Me.ShowDialog()
    End Sub

    Private Sub CARGAR_REFERENCIA()
        Dim STR_SQL As String = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
        Dim STR_AMBITO As String
        ' Reference lookups are scoped by group when LID_GRUPO > 0 and BLN_REFERENCIAS is set, and
        ' otherwise by the logged-in user. For example, LID_GRUPO = 5 appends " AND ID_GRUPO = 5".
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_AMBITO = " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_AMBITO = " AND ID_USUARIO = " & LID_LOGIN
        End If
        TXT_REFERENCIA.Text = STR_SCALAR(STR_SQL & STR_AMBITO, "", "")
        TXT_NOMBRE.Text = STR_SCALAR("SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA & STR_AMBITO, "", "")
    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        Dim STR_SQL As String
        STR_SQL = "SELECT * FROM TBL_REFERENCIAS_INVENTARIO WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        Try
            Dim TPVW As New SoldaVioWs.Services
            TPVW.Url = STR_SERVIDOR & "/Services.asmx"

            Dim dt As DataTable = TPVW.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            ' Each row read overwrites the fields. A null FECHA leaves the date picker as it was,
            ' and any error is swallowed, leaving the fields unchanged.
            With dt.CreateDataReader
                While .Read()
                    TXT_CANTIDAD.Text = LNG_FILTRO(.Item("CANTIDAD").ToString).ToString
                    TXT_DESCRIPCION.Text = .Item("DESCRIPCION").ToString.Trim
                    If .Item("FECHA") IsNot DBNull.Value Then
                        DTP_FECHA.Text = STR_FORMATO(.Item("FECHA").ToString.Trim, 1, 2)
                    End If
                End While
                .Close()
                TPVW.Dispose()
                TPVW = Nothing
            End With
        Catch EX As Exception

        End Try
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' A quantity that LNG_FILTRO reduces to 0 blocks saving; negative values are accepted as
        ' stock leaving.
        If LNG_FILTRO(TXT_CANTIDAD.Text) = 0 Then
            MsgBox("DEBE INTRODUCIR LA CANTIDAD QUE ENTRA (O SALE, EN NEGATIVO) DEL STOCK")
            TXT_CANTIDAD.Focus()
            Exit Sub
        End If
        GUARDAR()
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_SQL As String
        Select Case INT_ACCION
            ' A new entry has nothing stored yet, so delete just closes the form.
            Case 2
                Me.Dispose()
                Exit Sub
            Case 1
                ' Only Yes proceeds; No and Cancel keep the form open.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", vbYesNoCancel, "REGISTRO: " & LID_LOCAL) = vbYes Then
                    ' Soft delete: the row stays in the table, flagged ELIMINADO = 1.
                    STR_SQL = "UPDATE TBL_REFERENCIAS_INVENTARIO SET ELIMINADO = 1 " & _
                                " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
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
            'modificando
            Case 1
                ' The update leaves ID_REFERENCIA unchanged; only the date, quantity and
                ' description are edited.
                STR_SQL = "UPDATE TBL_REFERENCIAS_INVENTARIO SET"
                STR_SQL = STR_SQL & " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL = STR_SQL & " CANTIDAD = " & SQL_FORMATO(TXT_CANTIDAD.Text, 7, 2) & ","
                STR_SQL = STR_SQL & " DESCRIPCION = " & SQL_FORMATO(TXT_DESCRIPCION.Text, 6, 2)
                STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

            'nuevo
            Case 2
                STR_SQL = "INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO)"
                STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL = STR_SQL & LID_REFERENCIA & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_CANTIDAD.Text, 7, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_DESCRIPCION.Text, 6, 2) & ",0)"
        End Select

        ' The form closes only on success, so after an error the user can correct the data and
        ' retry.
        If SQL_QUERY(STR_SQL, "", "") Then
            Me.Dispose()
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub TXT_CANTIDAD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_CANTIDAD.KeyPress
        ' Digits, backspace and Ctrl+C, and a minus sign only as the first character (a stock output).
        If e.KeyChar = "-" And CType(sender, TextBox).SelectionStart = 0 And Not CType(sender, TextBox).Text.Contains("-") Then Exit Sub
        ' Replacing KeyChar with ChrW(0) makes the TextBox ignore the key. For example, typing "-"
        ' after "5" reaches this line, because SelectionStart is 1, and is dropped.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ChrW(3) Then e.KeyChar = ChrW(0)
    End Sub
End Class
