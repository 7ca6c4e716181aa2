''' <summary>
''' Edits one installment row of a due-date header in a modal dialog. A caller runs Ficha with
''' action 1 to load and modify an existing row, or action 2 to insert a new one. Ficha first reads
''' the header's date, which the quick-offset buttons later add days to, and then blocks on
''' ShowDialog. Load disables buttons according to permission flags, saving builds an INSERT or an
''' UPDATE from the stored action, and deleting only flags the row as removed. Every query is
''' restricted to the logged-in user's rows.
''' </summary>
Public Class FRM_VENCIMIENTOS_CUOTAS
    ''' <summary>
    ''' Action code: 1 modifies an existing row, 2 inserts a new one. GUARDAR switches it to 1 after
    ''' a successful save.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' Id of the installment row being edited; it stays 0 when Ficha is called without LID, as for
    ''' inserts.
    ''' </summary>
    Dim LID_LOCAL As Long
    Dim LID_VENCIMIENTO As Long
    ''' <summary>
    ''' Header date, used as the base for every offset button.
    ''' </summary>
    Dim DTP_FECHA_VENCIMIENTO As Date

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Dispose()
    End Sub

    Private Sub FRM_VENCIMIENTOS_CUOTAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ASIGNAR_COLOR_FORM(Me)

        ' Disposing during Load closes the form before it is shown, and Exit Sub skips the
        ' remaining permission checks.
        If BLN_SEG(INT_BLNSEG.VENCIMIENTOS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
        End If

        ' The delete button is disabled by this flag as well, even when the user is not read-only.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = True Then
            CMD_ELIMINAR.Enabled = False
        End If
    End Sub

    Public Sub Ficha(ByVal sACCION As Integer, ByVal ID_VENCIMIENTO As Long, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        LID_VENCIMIENTO = ID_VENCIMIENTO

        Dim SELECT_VENTO As String = "SELECT FECHA FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID = " & ID_VENCIMIENTO & " AND ID_USUARIO = " & LID_LOGIN
        Dim VENCIMIENTO As String = STR_SCALAR(SELECT_VENTO, "", "")
        ' The scalar text is converted implicitly to a Date, so text that does not parse throws
        ' here, before the dialog opens.
        DTP_FECHA_VENCIMIENTO = VENCIMIENTO

        ' Any other action leaves the controls at their designer defaults.
        Select Case sACCION
            Case 1
                Call CARGAR(LID_LOCAL)
            Case 2
                DTP_FECHA_VTO.Value = DTP_FECHA_VENCIMIENTO
        End Select
        ' Blocks until the form is disposed by Salir, Guardar or Eliminar.
        Me.ShowDialog()
    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        Dim SQL As String = ""

        SQL = "SELECT * FROM TBL_VENCIMIENTOS_VTO WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN

        Try
            Dim ws As New SoldaVioWs.Services
            ws.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DATA As DataTable = ws.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)

            Dim READER As DataTableReader
            READER = DATA.CreateDataReader

            ' The ID filter targets a single row. If no row matches, the controls keep their
            ' defaults.
            Do While READER.Read
                If Not READER("FECHA") Is DBNull.Value Then DTP_FECHA_VTO.Text = STR_FORMATO(READER("FECHA").ToString, 1, 2)
                TXT_IMPORTE.Text = STR_FORMATO(READER("IMPORTE").ToString, 2, 2)
                ' The text is converted implicitly to Boolean, so the column must hold True/False
                ' or a number, where nonzero means checked.
                CHK_PAGADO.Checked = READER("PAGADO").ToString.Trim
            Loop

            READER.Close()
            ws.Dispose()
            ws = Nothing
        Catch ex As Exception
            MsgBox("ERROR CARGANDO: " & ex.Message, MsgBoxStyle.Exclamation)
            ' Saving is disabled after a failed load, so blank fields cannot overwrite the row.
            CMD_GUARDAR.Enabled = False
        End Try
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If GUARDAR() = True Then Me.Dispose()
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim SQL As String = ""

        ' An insert has no stored row yet, so delete just closes the form. A modify jumps to
        ' BORRAR, and any other action does nothing.
        Select Case INT_ACCION

            Case 2      'INSERTAR
                Me.Dispose()
                Exit Sub


            Case 1      'MODIFICAR
                GoTo BORRAR
        End Select

        Exit Sub


BORRAR:
        ' Only Yes proceeds; No and Cancel leave the form open.
        If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
            ' A soft delete: the row keeps existing with ELIMINADO set to 1.
            SQL = "UPDATE TBL_VENCIMIENTOS_VTO SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            If SQL_QUERY(SQL, "", "") = True Then
                Me.Dispose()
            Else
                MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Function GUARDAR() As Boolean
        Dim SQL As String = ""


        ' Only emptiness is checked here; any other text goes straight to SQL_FORMATO.
        If TXT_IMPORTE.Text = "" Then
            MsgBox("DEBE RELLENAR EL CAMPO DE IMPORTE")
            TXT_IMPORTE.Focus()
            Exit Function
        End If

        Select Case INT_ACCION

            Case 2      'INSERTAR
                SQL = "INSERT INTO TBL_VENCIMIENTOS_VTO (ID_USUARIO, ID_VENCIMIENTO, FECHA, IMPORTE, PAGADO, ELIMINADO) "
                SQL = SQL & " VALUES (" & LID_LOGIN & "," & LID_VENCIMIENTO & ","

                SQL = SQL & SQL_FORMATO(DTP_FECHA_VTO.Text, 1, 2) & ","
                SQL = SQL & SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","

                SQL = SQL & BOOL_FORMATO(CHK_PAGADO.Checked) & ",0)"


            Case 1      'MODIFICAR
                SQL = "UPDATE TBL_VENCIMIENTOS_VTO"

                SQL = SQL & " SET FECHA = " & SQL_FORMATO(DTP_FECHA_VTO.Text, 1, 2)
                SQL = SQL & ", IMPORTE = " & SQL_FORMATO(TXT_IMPORTE.Text, 2, 2)
                SQL = SQL & " ,PAGADO = " & BOOL_FORMATO(CHK_PAGADO.Checked)

                SQL = SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        End Select

        If SQL_QUERY(SQL, "", "") = False Then
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        Else
            ' Marks the form as editing a stored row from now on.
            INT_ACCION = 1
            Return True
        End If
    End Function


    Private Sub CMD_VTO_Click(sender As System.Object, e As System.EventArgs) Handles CMD_30.Click, CMD_60.Click, CMD_90.Click, CMD_120.Click, CMD_150.Click, CMD_180.Click, CMD_15.Click
        ' The day count comes from the button caption through LNG_FILTRO. For example, "30" sets
        ' the header date plus 30 days, counted from the header date rather than the date
        ' currently chosen.
        Dim VTO As Object = LNG_FILTRO(CType(sender, Button).Text)

        DTP_FECHA_VTO.Value = DateAdd(DateInterval.Day, VTO, DTP_FECHA_VENCIMIENTO)
        TXT_IMPORTE.Focus()
    End Sub

    Private Sub TXT_IMPORTE_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_IMPORTE.KeyPress
        ' Turns a typed period into a comma, the decimal separator this field accepts.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

        ' Setting Chr(0) cancels the key. Only digits, backspace (8), comma and Ctrl+C (3) get
        ' through.
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Chr(8) And Not e.KeyChar = ","c And e.KeyChar <> Chr(3) Then
            e.KeyChar = Chr(0)
        End If

        'Si se pulsa la coma
        If e.KeyChar = Chr(44) Then

            'Solo permitir una coma 
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = Chr(0)

            ' Rejects a second comma. Together with the length check, a comma can be neither first
            ' nor repeated.
            If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub
End Class
