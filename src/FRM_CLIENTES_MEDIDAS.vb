''' <summary>
''' A modal form for viewing, creating, editing and soft-deleting one record of body measurements
''' for a client, with a date, a height and two parallel columns of twelve values each (suffixes 1
''' and 2). Callers use Ficha, which stores the mode, record ID and client ID in the form's fields,
''' clears the boxes, loads the record when editing and then blocks in ShowDialog. In edit mode,
''' PageUp and PageDown reload the previous or next non-deleted record of the same client. Saving
''' builds a single UPDATE or INSERT from the box texts, and deleting sets ELIMINADO = 1. Every
''' query also filters or stamps by the shared LID_LOGIN.
''' </summary>
Public Class FRM_CLIENTES_MEDIDAS
    ''' <summary>
    ''' Mode set only by Ficha: 1 edits an existing record and 2 creates a new one. ProcessCmdKey,
    ''' CMD_ELIMINAR_Click and GUARDAR all branch on it.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' ID of the record on screen, or 0 when none is loaded. CARGAR overwrites it, so key
    ''' navigation always steps from the record currently shown.
    ''' </summary>
    Dim LID_LOCAL As Long = 0
    ''' <summary>
    ''' Client whose records are browsed by PageUp/PageDown and to which new records are inserted.
    ''' </summary>
    Dim LID_CLIENTE As Long = 0

    ''' <summary>
    ''' Load fires when Ficha calls ShowDialog, so the fields are already cleared or loaded by then
    ''' and these permission rules get the last word on the buttons.
    ''' </summary>
    Private Sub FRM_CLIENTES_MEDIDAS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        'SEGURIDAD
        If BLN_SEG(INT_BLNSEG.CLIENTES) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' Read-only disables both save and delete. The ELIMINARADMIN flag can disable delete
        ' alone, leaving save enabled.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            Me.CMD_ELIMINAR.Enabled = False
            Me.CMD_GUARDAR.Enabled = False
        End If
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = True Then
            Me.CMD_ELIMINAR.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Runs before the focused control sees the key, so PageUp/PageDown act as record navigation
    ''' even while typing in a box.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim sSQL As String = ""
        Dim lID As Long

        'Proceso para cambiar de ficha
        If INT_ACCION <> 1 Or LID_LOCAL = 0 Then
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

        ' Only the key code carried in WParam is compared. keyData is not consulted, so modifier
        ' keys are not distinguished here.
        Select Case msg.WParam.ToInt32
            'AVANCE DE FICHA
            Case Keys.PageUp 'Retroceso de página
                ' Finds the largest lower ID for the same client and user, skipping deleted rows.
                ' Example: current 15, rows 9 and 12 with 12 deleted, so it picks 9.
                sSQL = "SELECT TOP 1 ID FROM TBL_CLIENTES_MEDIDAS WHERE ID < " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND ELIMINADO = 0 ORDER BY ID DESC"
                lID = LNG_SCALAR(sSQL, "", "")
                ' The record loads only when a strictly lower positive ID came back. True is
                ' returned either way, so the key is consumed even when there is nothing earlier.
                If lID < LID_LOCAL And lID > 0 Then
                    CARGAR(lID)
                End If
                Return True
            Case Keys.PageDown 'Avance de página
                ' Mirror of PageUp: the smallest higher ID for the same client and user that is
                ' not deleted.
                sSQL = "SELECT TOP 1 ID FROM TBL_CLIENTES_MEDIDAS WHERE ID > " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND ELIMINADO = 0 ORDER BY ID"
                lID = LNG_SCALAR(sSQL, "", "")
                ' The same guard in the other direction. At the last record nothing loads and the
                ' key is still swallowed.
                If lID > LID_LOCAL And lID > 0 Then
                    CARGAR(lID)
                End If
                Return True

            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select

    End Function

    ''' <summary>
    ''' Closes the dialog without saving, which ends the ShowDialog call in Ficha.
    ''' </summary>
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Entry point for callers. The order matters: state is stored before LIMPIAR and CARGAR run,
    ''' and ShowDialog comes last so the form opens already filled. With a mode other than 1 or 2
    ''' the form opens empty, and delete does nothing.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, ByVal ID_CLIENTE As Long, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        LID_CLIENTE = ID_CLIENTE
        LIMPIAR()
        Select Case sACCION
            Case 1 'MODIFICAR
                CARGAR(LID_LOCAL)
            Case 2 ' **** NUEVO ****
                DTP_FECHA.Focus()
        End Select
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Resets the date to today and empties all 25 measurement boxes: height plus twelve per
    ''' column.
    ''' </summary>
    Private Sub LIMPIAR()
        DTP_FECHA.Value = Today
        TXT_ALTURA.Text = ""
        TXT_TORAX1.Text = ""
        TXT_CINTURA1.Text = ""
        TXT_CADERA1.Text = ""
        TXT_MUSLO_DERECHO1.Text = ""
        TXT_MUSLO_IZQUIERDO1.Text = ""
        TXT_RODILLA_DERECHA1.Text = ""
        TXT_RODILLA_IZQUIERDA1.Text = ""
        TXT_TOBILLO_DERECHO1.Text = ""
        TXT_TOBILLO_IZQUIERDO1.Text = ""
        TXT_BRAZO_DERECHO1.Text = ""
        TXT_BRAZO_IZQUIERDO1.Text = ""
        TXT_PESO1.Text = ""

        TXT_TORAX2.Text = ""
        TXT_CINTURA2.Text = ""
        TXT_CADERA2.Text = ""
        TXT_MUSLO_DERECHO2.Text = ""
        TXT_MUSLO_IZQUIERDO2.Text = ""
        TXT_RODILLA_DERECHA2.Text = ""
        TXT_RODILLA_IZQUIERDA2.Text = ""
        TXT_TOBILLO_DERECHO2.Text = ""
        TXT_TOBILLO_IZQUIERDO2.Text = ""
        TXT_BRAZO_DERECHO2.Text = ""
        TXT_BRAZO_IZQUIERDO2.Text = ""
        TXT_PESO2.Text = ""
    End Sub
    ''' <summary>
    ''' Stores LID first so navigation continues from the requested ID. Save is re-enabled from the
    ''' read-only flag because an earlier failed load may have disabled it. Boxes are not cleared
    ''' here; Ficha clears them beforehand, and navigation only passes IDs it has just found.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        Me.CMD_GUARDAR.Enabled = Not BLN_SEG(INT_BLNSEG.SOLOLECTURA)
        Dim sSQL As String = ""
        LID_LOCAL = LID
        ' Matches by ID and user only. If no row matches, the loop never runs and the boxes keep
        ' their previous contents.
        sSQL = "SELECT * FROM TBL_CLIENTES_MEDIDAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN

        Dim wsAccesoDatos As SoldaVioWs.Services = Nothing
        Dim dtrDatos As DataTableReader = Nothing
        Try
            ' A new web service client is built on every load, pointed at STR_SERVIDOR plus
            ' "/Services.asmx".
            wsAccesoDatos = New SoldaVioWs.Services
            wsAccesoDatos.Url = STR_SERVIDOR & "/Services.asmx"

            ' The service returns a DataTable, which is read through a DataTableReader.
            dtrDatos = wsAccesoDatos.DB_DATATABLE(sSQL, STR_TOKEN, STR_BD).CreateDataReader

            While dtrDatos.Read
                ' Only FECHA is checked for DBNull. For the measurement columns, ToString on
                ' DBNull yields an empty string, which then goes to STR_FORMATO.
                If Not dtrDatos("FECHA") Is DBNull.Value Then DTP_FECHA.Text = STR_FORMATO(dtrDatos("FECHA").ToString.Trim, 1, 2)


                ' Each measurement is formatted with arguments 2, 2, the same pair GUARDAR passes
                ' to SQL_FORMATO when writing it back.
                TXT_ALTURA.Text = STR_FORMATO(dtrDatos("ALTURA").ToString.Trim, 2, 2)

                TXT_TORAX1.Text = STR_FORMATO(dtrDatos("TORAX1").ToString.Trim, 2, 2)
                TXT_CINTURA1.Text = STR_FORMATO(dtrDatos("CINTURA1").ToString.Trim, 2, 2)
                TXT_CADERA1.Text = STR_FORMATO(dtrDatos("CADERA1").ToString.Trim, 2, 2)
                TXT_MUSLO_DERECHO1.Text = STR_FORMATO(dtrDatos("MUSLO_DERECHO1").ToString.Trim, 2, 2)
                TXT_MUSLO_IZQUIERDO1.Text = STR_FORMATO(dtrDatos("MUSLO_IZQUIERDO1").ToString.Trim, 2, 2)
                TXT_RODILLA_DERECHA1.Text = STR_FORMATO(dtrDatos("RODILLA_DERECHA1").ToString.Trim, 2, 2)
                TXT_RODILLA_IZQUIERDA1.Text = STR_FORMATO(dtrDatos("RODILLA_IZQUIERDA1").ToString.Trim, 2, 2)
                TXT_TOBILLO_DERECHO1.Text = STR_FORMATO(dtrDatos("TOBILLO_DERECHO1").ToString.Trim, 2, 2)
                TXT_TOBILLO_IZQUIERDO1.Text = STR_FORMATO(dtrDatos("TOBILLO_IZQUIERDO1").ToString.Trim, 2, 2)
                TXT_BRAZO_DERECHO1.Text = STR_FORMATO(dtrDatos("BRAZO_DERECHO1").ToString.Trim, 2, 2)
                TXT_BRAZO_IZQUIERDO1.Text = STR_FORMATO(dtrDatos("BRAZO_IZQUIERDO1").ToString.Trim, 2, 2)
                TXT_PESO1.Text = STR_FORMATO(dtrDatos("PESO1").ToString.Trim, 2, 2)


                TXT_TORAX2.Text = STR_FORMATO(dtrDatos("TORAX2").ToString.Trim, 2, 2)
                TXT_CINTURA2.Text = STR_FORMATO(dtrDatos("CINTURA2").ToString.Trim, 2, 2)
                TXT_CADERA2.Text = STR_FORMATO(dtrDatos("CADERA2").ToString.Trim, 2, 2)
                TXT_MUSLO_DERECHO2.Text = STR_FORMATO(dtrDatos("MUSLO_DERECHO2").ToString.Trim, 2, 2)
                TXT_MUSLO_IZQUIERDO2.Text = STR_FORMATO(dtrDatos("MUSLO_IZQUIERDO2").ToString.Trim, 2, 2)
                TXT_RODILLA_DERECHA2.Text = STR_FORMATO(dtrDatos("RODILLA_DERECHA2").ToString.Trim, 2, 2)
                TXT_RODILLA_IZQUIERDA2.Text = STR_FORMATO(dtrDatos("RODILLA_IZQUIERDA2").ToString.Trim, 2, 2)
                TXT_TOBILLO_DERECHO2.Text = STR_FORMATO(dtrDatos("TOBILLO_DERECHO2").ToString.Trim, 2, 2)
                TXT_TOBILLO_IZQUIERDO2.Text = STR_FORMATO(dtrDatos("TOBILLO_IZQUIERDO2").ToString.Trim, 2, 2)
                TXT_BRAZO_DERECHO2.Text = STR_FORMATO(dtrDatos("BRAZO_DERECHO2").ToString.Trim, 2, 2)
                TXT_BRAZO_IZQUIERDO2.Text = STR_FORMATO(dtrDatos("BRAZO_IZQUIERDO2").ToString.Trim, 2, 2)
                TXT_PESO2.Text = STR_FORMATO(dtrDatos("PESO2").ToString.Trim, 2, 2)

            End While

        Catch ex As Exception
            ' Any failure disables save, so a partly filled form cannot be written over the stored
            ' record.
            Me.CMD_GUARDAR.Enabled = False
            MsgBox("ERROR CARGANDO", MsgBoxStyle.Exclamation)
        Finally
            ' Runs on both success and failure, closing the reader and disposing the service
            ' client.
            If dtrDatos IsNot Nothing Then dtrDatos.Close()

            If wsAccesoDatos IsNot Nothing Then wsAccesoDatos.Dispose()
            wsAccesoDatos = Nothing
        End Try

    End Sub
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        GUARDAR()
    End Sub

    ''' <summary>
    ''' In new mode nothing has been stored yet, so delete just closes the form. Edit mode continues
    ''' to the confirmation, and any other mode is ignored.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim sSQL As String = ""

        Select Case INT_ACCION
            Case 2
                Me.Dispose()
                Exit Sub
            Case 1
                'Sin acción
            Case Else
                Exit Sub
        End Select

        ' Only Yes proceeds; No and Cancel leave the form open. The dialog title shows the record
        ' ID. Setting ELIMINADO = 1 hides the row from the navigation queries instead of removing
        ' it.
        If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = vbYes Then
            sSQL = "UPDATE TBL_CLIENTES_MEDIDAS SET ELIMINADO = 1 " & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            ' On success the form closes. On failure it stays open with the data intact.
            If SQL_QUERY(sSQL, "", "") = True Then
                Me.Dispose()
            Else
                MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Builds one statement from the current box texts. The date goes through SQL_FORMATO with 1, 2
    ''' and every measurement with 2, 2, matching the STR_FORMATO pairs used in CARGAR.
    ''' </summary>
    Private Sub GUARDAR()
        Dim sSQL As String = ""

        Select Case INT_ACCION
            Case 1 'UPDATE
                ' Rewrites every column. Each assignment ends with a comma except PESO2, so a new
                ' column must keep that pattern.
                sSQL = "UPDATE TBL_CLIENTES_MEDIDAS SET"

                sSQL = sSQL & " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                sSQL = sSQL & " ALTURA = " & SQL_FORMATO(TXT_ALTURA.Text, 2, 2) & ","

                sSQL = sSQL & " TORAX1 = " & SQL_FORMATO(TXT_TORAX1.Text, 2, 2) & ","
                sSQL = sSQL & " CINTURA1 = " & SQL_FORMATO(TXT_CINTURA1.Text, 2, 2) & ","
                sSQL = sSQL & " CADERA1 = " & SQL_FORMATO(TXT_CADERA1.Text, 2, 2) & ","
                sSQL = sSQL & " MUSLO_DERECHO1 = " & SQL_FORMATO(TXT_MUSLO_DERECHO1.Text, 2, 2) & ","
                sSQL = sSQL & " MUSLO_IZQUIERDO1 = " & SQL_FORMATO(TXT_MUSLO_IZQUIERDO1.Text, 2, 2) & ","
                sSQL = sSQL & " RODILLA_DERECHA1 = " & SQL_FORMATO(TXT_RODILLA_DERECHA1.Text, 2, 2) & ","
                sSQL = sSQL & " RODILLA_IZQUIERDA1 = " & SQL_FORMATO(TXT_RODILLA_IZQUIERDA1.Text, 2, 2) & ","
                sSQL = sSQL & " TOBILLO_DERECHO1 = " & SQL_FORMATO(TXT_TOBILLO_DERECHO1.Text, 2, 2) & ","
                sSQL = sSQL & " TOBILLO_IZQUIERDO1 = " & SQL_FORMATO(TXT_TOBILLO_IZQUIERDO1.Text, 2, 2) & ","
                sSQL = sSQL & " BRAZO_DERECHO1 = " & SQL_FORMATO(TXT_BRAZO_DERECHO1.Text, 2, 2) & ","
                sSQL = sSQL & " BRAZO_IZQUIERDO1 = " & SQL_FORMATO(TXT_BRAZO_IZQUIERDO1.Text, 2, 2) & ","
                sSQL = sSQL & " PESO1 = " & SQL_FORMATO(TXT_PESO1.Text, 2, 2) & ","

                sSQL = sSQL & " TORAX2 = " & SQL_FORMATO(TXT_TORAX2.Text, 2, 2) & ","
                sSQL = sSQL & " CINTURA2 = " & SQL_FORMATO(TXT_CINTURA2.Text, 2, 2) & ","
                sSQL = sSQL & " CADERA2 = " & SQL_FORMATO(TXT_CADERA2.Text, 2, 2) & ","
                sSQL = sSQL & " MUSLO_DERECHO2 = " & SQL_FORMATO(TXT_MUSLO_DERECHO2.Text, 2, 2) & ","
                sSQL = sSQL & " MUSLO_IZQUIERDO2 = " & SQL_FORMATO(TXT_MUSLO_IZQUIERDO2.Text, 2, 2) & ","
                sSQL = sSQL & " RODILLA_DERECHA2 = " & SQL_FORMATO(TXT_RODILLA_DERECHA2.Text, 2, 2) & ","
                sSQL = sSQL & " RODILLA_IZQUIERDA2 = " & SQL_FORMATO(TXT_RODILLA_IZQUIERDA2.Text, 2, 2) & ","
                sSQL = sSQL & " TOBILLO_DERECHO2 = " & SQL_FORMATO(TXT_TOBILLO_DERECHO2.Text, 2, 2) & ","
                sSQL = sSQL & " TOBILLO_IZQUIERDO2 = " & SQL_FORMATO(TXT_TOBILLO_IZQUIERDO2.Text, 2, 2) & ","
                sSQL = sSQL & " BRAZO_DERECHO2 = " & SQL_FORMATO(TXT_BRAZO_DERECHO2.Text, 2, 2) & ","
                sSQL = sSQL & " BRAZO_IZQUIERDO2 = " & SQL_FORMATO(TXT_BRAZO_IZQUIERDO2.Text, 2, 2) & ","
                sSQL = sSQL & " PESO2 = " & SQL_FORMATO(TXT_PESO2.Text, 2, 2)

                ' Restricted to the loaded ID and the current user. ID_CLIENTE is never changed by
                ' an update.
                sSQL = sSQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

            Case 2
                ' The column list and VALUES must stay aligned in order and count: 29 each, being
                ' two IDs, the date, 25 measurements and ELIMINADO.
                sSQL = " INSERT INTO TBL_CLIENTES_MEDIDAS (ID_CLIENTE, ID_USUARIO, FECHA, ALTURA, TORAX1, CINTURA1, CADERA1, MUSLO_DERECHO1, MUSLO_IZQUIERDO1,"
                sSQL = sSQL & " RODILLA_DERECHA1, RODILLA_IZQUIERDA1, TOBILLO_DERECHO1, TOBILLO_IZQUIERDO1, BRAZO_DERECHO1, BRAZO_IZQUIERDO1, PESO1,"
                sSQL = sSQL & " TORAX2, CINTURA2, CADERA2, MUSLO_DERECHO2, MUSLO_IZQUIERDO2, RODILLA_DERECHA2, RODILLA_IZQUIERDA2, TOBILLO_DERECHO2,"
                sSQL = sSQL & " TOBILLO_IZQUIERDO2, BRAZO_DERECHO2, BRAZO_IZQUIERDO2, PESO2, ELIMINADO)"


                ' The client and user IDs come from the form state and the login, not from any
                ' box.
                sSQL = sSQL & " VALUES (" & LID_CLIENTE & "," & LID_LOGIN & ","
                sSQL = sSQL & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_ALTURA.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_TORAX1.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_CINTURA1.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_CADERA1.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_MUSLO_DERECHO1.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_MUSLO_IZQUIERDO1.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_RODILLA_DERECHA1.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_RODILLA_IZQUIERDA1.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_TOBILLO_DERECHO1.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_TOBILLO_IZQUIERDO1.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_BRAZO_DERECHO1.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_BRAZO_IZQUIERDO1.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_PESO1.Text, 2, 2) & ","

                sSQL = sSQL & SQL_FORMATO(TXT_TORAX2.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_CINTURA2.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_CADERA2.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_MUSLO_DERECHO2.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_MUSLO_IZQUIERDO2.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_RODILLA_DERECHA2.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_RODILLA_IZQUIERDA2.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_TOBILLO_DERECHO2.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_TOBILLO_IZQUIERDO2.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_BRAZO_DERECHO2.Text, 2, 2) & ","
                sSQL = sSQL & SQL_FORMATO(TXT_BRAZO_IZQUIERDO2.Text, 2, 2) & ","
                ' New rows start with ELIMINADO = 0, so the navigation queries pick them up.
                sSQL = sSQL & SQL_FORMATO(TXT_PESO2.Text, 2, 2) & ",0)"
        End Select
        ' Success disposes the form, ending ShowDialog in Ficha. Failure keeps the user's entries
        ' for another try.
        If SQL_QUERY(sSQL, "", "") = True Then
            Me.Dispose()
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Shared by all 25 measurement boxes. It allows digits, backspace (Chr 8), Ctrl+C (Chr 3) and
    ''' at most one comma as the decimal separator.
    ''' </summary>
    Private Sub MEDIDAS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_TORAX2.KeyPress, TXT_PESO2.KeyPress, TXT_MUSLO_IZQUIERDO2.KeyPress, TXT_RODILLA_IZQUIERDA2.KeyPress, TXT_MUSLO_DERECHO2.KeyPress, TXT_TOBILLO_DERECHO2.KeyPress, TXT_CADERA2.KeyPress, TXT_TOBILLO_IZQUIERDO2.KeyPress, TXT_CINTURA2.KeyPress, TXT_BRAZO_DERECHO2.KeyPress, TXT_RODILLA_DERECHA2.KeyPress, TXT_BRAZO_IZQUIERDO2.KeyPress, TXT_TORAX1.KeyPress, TXT_PESO1.KeyPress, TXT_MUSLO_IZQUIERDO1.KeyPress, TXT_RODILLA_IZQUIERDA1.KeyPress, TXT_MUSLO_DERECHO1.KeyPress, TXT_TOBILLO_DERECHO1.KeyPress, TXT_CADERA1.KeyPress, TXT_TOBILLO_IZQUIERDO1.KeyPress, TXT_CINTURA1.KeyPress, TXT_BRAZO_DERECHO1.KeyPress, TXT_RODILLA_DERECHA1.KeyPress, TXT_BRAZO_IZQUIERDO1.KeyPress, TXT_ALTURA.KeyPress

        ' Either the period or the comma key produces a comma.
        If e.KeyChar = "." Then e.KeyChar = ","

        ' Any other character has its KeyChar blanked, so it is not typed.
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Chr(8) And Not e.KeyChar = ","c And Not e.KeyChar = Chr(3) Then
            e.KeyChar = ""
        End If

        ' A comma is refused as the first character or when the text already holds one. Example:
        ' "72" then "." gives "72,", and a second "." is refused.
        If e.KeyChar = ","c Then
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
            If InStr(CType(sender, TextBox).Text, ",") > 0 Then e.KeyChar = ""
        End If

    End Sub

End Class
