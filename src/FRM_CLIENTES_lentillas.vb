''' <summary>
''' Edits one row of TBL_CLIENTES_LENTILLAS for a single customer in a modal form, always scoped to
''' the logged-in user LID_LOGIN. Ficha sets the mode (1 edit, 2 new), the customer and the row ID,
''' clears the controls, loads the row when editing, then blocks in ShowDialog until a handler
''' disposes the form. CARGAR copies a row from the web service into the controls, and GUARDAR
''' builds an INSERT or UPDATE from those same controls and leaves the form in edit mode with the
''' stored ID. Printing runs GUARDAR first, Page Up and Page Down reload neighbouring rows through
''' CARGAR, and delete only sets ELIMINADO = 1.
''' </summary>
Public Class FRM_CLIENTES_lentillas
    ''' <summary>
    ''' Form mode set by Ficha: 1 edits an existing row and 2 creates a new one. GUARDAR switches it
    ''' to 1 after a successful save, so later saves and prints update that same row.
    ''' </summary>
    Private INT_ACCION As Integer
    ''' <summary>
    ''' ID of the row shown. CARGAR changes it on every load, and GUARDAR changes it after an
    ''' insert. Navigation, the UPDATE, the delete and both print paths all use it.
    ''' </summary>
    Private LID_LOCAL As Long = 0
    ''' <summary>
    ''' Customer whose records are edited. The INSERT stores it, and the navigation queries and the
    ''' post-insert MAX(ID) lookup filter on it.
    ''' </summary>
    Private LID_CLIENTE As Long = 0
    Private LID_FACTURA As Long = 0
    Private LID_DEUDA As Long = 0

    ''' <summary>
    ''' Page Up and Page Down step through this customer's records only in edit mode (INT_ACCION =
    ''' 1) with a record loaded. Otherwise the key goes straight to the base class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As Keys) As Boolean
        ' Uses Or, not OrElse, but both sides are plain field comparisons, so evaluating both has
        ' no side effect.
        If INT_ACCION <> 1 Or LID_LOCAL = 0 Then Return MyBase.ProcessCmdKey(msg, keyData)
        Dim STR_SELECT As String = ""
        ' Reads the key from the message's WParam rather than from keyData. For a key-down message
        ' that holds only the virtual key code, so modifier combinations such as Ctrl+PageUp also
        ' match these cases.
        Select Case msg.WParam.ToInt32()
            Case Keys.PageUp
                ' Finds the nearest lower ID among this customer's undeleted rows for the same
                ' user. Example: with IDs 5, 9 and 12 and 9 shown, DESC with TOP 1 returns 5.
                STR_SELECT = "SELECT TOP 1 ID FROM TBL_CLIENTES_LENTILLAS WHERE ID < " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND ELIMINADO = 0 ORDER BY ID DESC"
                Dim LID_ANTERIOR As Long = LNG_SCALAR(STR_SELECT, "", "")
                ' The form moves only when the result is positive and below the current ID. Any
                ' other result leaves it unchanged. The key still counts as handled, so the
                ' focused control never receives the Page Up.
                If LID_ANTERIOR < LID_LOCAL And LID_ANTERIOR > 0 Then CARGAR(LID_ANTERIOR)
                Return True
            Case Keys.PageDown
                ' Mirror of the Page Up query, ascending. From ID 9 in the example it returns 12,
                ' and from 12 it finds no higher row.
                STR_SELECT = "SELECT TOP 1 ID FROM TBL_CLIENTES_LENTILLAS WHERE ID > " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND ELIMINADO = 0 ORDER BY ID"
                Dim LID_SIGUIENTE As Long = LNG_SCALAR(STR_SELECT, "", "")
                If LID_SIGUIENTE > LID_LOCAL And LID_SIGUIENTE > 0 Then CARGAR(LID_SIGUIENTE)
                Return True
        End Select
        ' Any key other than Page Up or Page Down gets the normal handling.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing closes the modal dialog, so ShowDialog in Ficha returns without saving
        ' anything.
        Me.Dispose()
    End Sub

    Private Sub FRM_CLIENTES_lentillas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        ' Without CLIENTES permission the form disposes itself during Load, so the dialog closes
        ' before the user can act.
        If Not BLN_SEG(INT_BLNSEG.CLIENTES) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' A read-only user can still view and navigate, but delete, save and print are disabled.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then 'SOLO VER
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
        End If
        ' This check runs after the read-only check, so ELIMINARADMIN only ever turns delete off.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then CMD_ELIMINAR.Enabled = False 'NO ELIMINAR
    End Sub
    ''' <summary>
    ''' Entry point. The mode, customer and ID must be set before LIMPIAR and CARGAR run, because
    ''' CARGAR and the later handlers read them from the fields.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, ByVal ID_CLIENTE As Long, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        LID_CLIENTE = ID_CLIENTE

        CMB_EMPLEADO.Items.Clear()
        ' The employee list holds the numbers 1 to LID_NUMERO_EMPLEADOS. If that count is zero or
        ' less, the list stays empty, but LIMPIAR still types "1" into the box.
        For i As Integer = 1 To LID_NUMERO_EMPLEADOS
            CMB_EMPLEADO.Items.Add(i)
        Next

        ' Resets every control before a load or a new entry. A new record therefore starts with
        ' employee 1, today's date and Propia selected.
        LIMPIAR()

        Select Case sACCION
            Case 1 'EDITAR
                CARGAR(LID_LOCAL)
            Case 2 'NUEVO
                DTP_FECHA.Focus()
        End Select

        ' Blocks here until a handler disposes the form.
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Puts every input back to its default. Fields that CARGAR does not fill afterwards keep these
    ''' values.
    ''' </summary>
    Private Sub LIMPIAR()
        CMB_EMPLEADO.Text = "1"
        TXT_MARCA.Text = ""
        DTP_FECHA.Value = Today
        TXT_RADIO_UD.Text = ""
        TXT_ESFERA_UD.Text = ""
        TXT_CILINDRO_UD.Text = ""
        TXT_EJE_UD.Text = ""
        TXT_DIAMETRO_UD.Text = ""
        TXT_ZOPTICA_UD.Text = ""
        TXT_ADICION_UD.Text = ""
        TXT_AV_UD.Text = ""

        TXT_RADIO_UE.Text = ""
        TXT_ESFERA_UE.Text = ""
        TXT_CILINDRO_UE.Text = ""
        TXT_EJE_UE.Text = ""
        TXT_DIAMETRO_UE.Text = ""
        TXT_ZOPTICA_UE.Text = ""
        TXT_ADICION_UE.Text = ""
        TXT_AV_UE.Text = ""

        RB_PROPIA.Checked = True
        TXT_MM1_UD.Text = ""
        TXT_MM2_UD.Text = ""
        TXT_EJEL_UD.Text = ""
        TXT_DPT1_UD.Text = ""
        TXT_DPT2_UD.Text = ""

        TXT_MM1_UE.Text = ""
        TXT_MM2_UE.Text = ""
        TXT_EJEL_UE.Text = ""
        TXT_DPT1_UE.Text = ""
        TXT_DPT2_UE.Text = ""

        TXT_OBSERVACIONES.Text = ""
        TXT_OBSERVACIONES2.Text = ""
    End Sub
    ''' <summary>
    ''' Sets LID_LOCAL first and then fills the controls from that row. It does not clear them
    ''' beforehand, so if no row matches the ID and user, the controls keep whatever they showed
    ''' before while LID_LOCAL already holds the new ID.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        Dim BLN_TRUE As Boolean = True

        LID_LOCAL = LID
        Dim STR_SELECT As String
        ' Matches on ID and user only. ELIMINADO is not part of this filter.
        STR_SELECT = "SELECT * FROM TBL_CLIENTES_LENTILLAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        Dim WS_WEB As ZALVORIO.SoldaVioWs.Services = Nothing
        Dim DR_DATOS As DataTableReader = Nothing
        Try
            'ABRIMOS EL SERVICIO WEB DE LA BASE DE DATOS
            WS_WEB = New ZALVORIO.SoldaVioWs.Services
            ' Every call builds a new service client pointed at STR_SERVIDOR, sends the SQL with
            ' STR_TOKEN and STR_BD, and disposes the client in Finally.
            WS_WEB.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT_DATOS As DataTable = WS_WEB.DB_DATATABLE(STR_SELECT, STR_TOKEN, STR_BD)
            DR_DATOS = DT_DATOS.CreateDataReader

            ' Each row read overwrites the controls. If the query returned more than one row, the
            ' last one would be shown.
            While DR_DATOS.Read
                CMB_EMPLEADO.Text = STR_FORMATO(DR_DATOS.Item("EMPLEADO").ToString.Trim, 6, 2)
                TXT_MARCA.Text = STR_FORMATO(DR_DATOS.Item("MARCA").ToString.Trim, 6, 2)
                ' A null FECHA shows today's date, the same default LIMPIAR sets, so no date from
                ' a previous record is kept.
                If DR_DATOS.Item("FECHA") IsNot System.DBNull.Value Then DTP_FECHA.Text = STR_FORMATO(DR_DATOS.Item("FECHA").ToString.Trim, 1, 2) Else DTP_FECHA.Value = Today
                TXT_RADIO_UD.Text = STR_FORMATO(DR_DATOS.Item("RADIO_UD").ToString.Trim, 6, 2)
                TXT_ESFERA_UD.Text = STR_FORMATO(DR_DATOS.Item("ESFERA_UD").ToString.Trim, 6, 2)
                TXT_CILINDRO_UD.Text = STR_FORMATO(DR_DATOS.Item("CILINDRO_UD").ToString.Trim, 6, 2)
                TXT_EJE_UD.Text = STR_FORMATO(DR_DATOS.Item("EJE_UD").ToString.Trim, 6, 2)
                TXT_DIAMETRO_UD.Text = STR_FORMATO(DR_DATOS.Item("DIAMETRO_UD").ToString.Trim, 6, 2)
                TXT_ZOPTICA_UD.Text = STR_FORMATO(DR_DATOS.Item("ZOPTICA_UD").ToString.Trim, 6, 2)
                TXT_ADICION_UD.Text = STR_FORMATO(DR_DATOS.Item("ADICION_UD").ToString.Trim, 6, 2)
                TXT_AV_UD.Text = STR_FORMATO(DR_DATOS.Item("AV_UD").ToString.Trim, 6, 2)

                TXT_RADIO_UE.Text = STR_FORMATO(DR_DATOS.Item("RADIO_UE").ToString.Trim, 6, 2)
                TXT_ESFERA_UE.Text = STR_FORMATO(DR_DATOS.Item("ESFERA_UE").ToString.Trim, 6, 2)
                TXT_CILINDRO_UE.Text = STR_FORMATO(DR_DATOS.Item("CILINDRO_UE").ToString.Trim, 6, 2)
                TXT_EJE_UE.Text = STR_FORMATO(DR_DATOS.Item("EJE_UE").ToString.Trim, 6, 2)
                TXT_DIAMETRO_UE.Text = STR_FORMATO(DR_DATOS.Item("DIAMETRO_UE").ToString.Trim, 6, 2)
                TXT_ZOPTICA_UE.Text = STR_FORMATO(DR_DATOS.Item("ZOPTICA_UE").ToString.Trim, 6, 2)
                TXT_ADICION_UE.Text = STR_FORMATO(DR_DATOS.Item("ADICION_UE").ToString.Trim, 6, 2)
                TXT_AV_UE.Text = STR_FORMATO(DR_DATOS.Item("AV_UE").ToString.Trim, 6, 2)

                ' CBool on the text "True" or "False" selects the radio button. A null value
                ' selects Ajena. Any other value throws and jumps to the Catch, so the fields
                ' after this line are not filled.
                Select Case DR_DATOS.Item("GR_PROPIA") IsNot System.DBNull.Value AndAlso CBool(DR_DATOS.Item("GR_PROPIA").ToString.Trim)
                    Case False
                        RB_AJENA.Checked = True
                    ' BLN_TRUE is a local set to True, so this case catches the True outcome of
                    ' the Boolean Select.
                    Case BLN_TRUE
                        RB_PROPIA.Checked = True
                End Select

                TXT_MM1_UD.Text = STR_FORMATO(DR_DATOS.Item("MM1_UD").ToString.Trim, 6, 2)
                TXT_MM2_UD.Text = STR_FORMATO(DR_DATOS.Item("MM2_UD").ToString.Trim, 6, 2)
                TXT_EJEL_UD.Text = STR_FORMATO(DR_DATOS.Item("EJEL_UD").ToString.Trim, 6, 2)
                TXT_DPT1_UD.Text = STR_FORMATO(DR_DATOS.Item("DPT1_UD").ToString.Trim, 6, 2)
                TXT_DPT2_UD.Text = STR_FORMATO(DR_DATOS.Item("DPT2_UD").ToString.Trim, 6, 2)

                TXT_MM1_UE.Text = STR_FORMATO(DR_DATOS.Item("MM1_UE").ToString.Trim, 6, 2)
                TXT_MM2_UE.Text = STR_FORMATO(DR_DATOS.Item("MM2_UE").ToString.Trim, 6, 2)
                TXT_EJEL_UE.Text = STR_FORMATO(DR_DATOS.Item("EJEL_UE").ToString.Trim, 6, 2)
                TXT_DPT1_UE.Text = STR_FORMATO(DR_DATOS.Item("DPT1_UE").ToString.Trim, 6, 2)
                TXT_DPT2_UE.Text = STR_FORMATO(DR_DATOS.Item("DPT2_UE").ToString.Trim, 6, 2)

                ' NOTAS goes into TXT_OBSERVACIONES and OBSERVACIONES into TXT_OBSERVACIONES2.
                ' GUARDAR writes them back with the same pairing.
                TXT_OBSERVACIONES.Text = STR_FORMATO(DR_DATOS.Item("NOTAS").ToString.Trim, 6, 2)
                TXT_OBSERVACIONES2.Text = STR_FORMATO(DR_DATOS.Item("OBSERVACIONES").ToString.Trim, 6, 2)
            End While

        Catch ex As Exception
            ' In a VB Catch block, Err.Description holds the caught exception's message. Controls
            ' filled before the failure keep their new values.
            MsgBox("ERROR CARGANDO EL REGISTRO: " & Err.Description)
        Finally
            ' Runs on success and on error, so the reader is closed and the service client
            ' disposed either way.
            If DR_DATOS IsNot Nothing Then DR_DATOS.Close()
            If WS_WEB IsNot Nothing Then WS_WEB.Dispose()
            WS_WEB = Nothing
        End Try
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' The form closes only after a successful save. On failure it stays open with the entered
        ' data.
        If GUARDAR() Then Me.Dispose()
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Select Case INT_ACCION
            ' A record that was never saved has nothing to delete, so the button just closes the
            ' form.
            Case 2 'NUEVO
                Me.Dispose()
            Case 1 'EDICION
                ' Only Yes goes ahead. No and Cancel leave the record as it is.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = vbYes Then
                    ' A soft delete: the row stays in the table, and the navigation queries skip
                    ' it because they require ELIMINADO = 0.
                    Dim STR_DELETE As String = "UPDATE TBL_CLIENTES_LENTILLAS SET ELIMINADO = 1 " & _
                    " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

                    If SQL_QUERY(STR_DELETE, "", "") Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the SQL statement succeeds. Callers close the form or print only on
    ''' True, and in new mode LID_LOCAL and INT_ACCION change as part of a successful save.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim STR_INSERT As String = ""
        ' Checks only that the employee box is not empty. Any typed text gets past this check.
        If CMB_EMPLEADO.Text = "" Then
            MsgBox("DEBE ESPECIFICAR UN EMPLEADO")
            CMB_EMPLEADO.Focus()
            Return False
        End If
        Select Case INT_ACCION
            Case 2 'NUEVO
                ' The INSERT lists no ID column. LID_LOCAL comes from OBTENER_ID and is read back
                ' from the stored row after the save, and printing uses that ID.
                LID_LOCAL = OBTENER_ID("TBL_CLIENTES_LENTILLAS", "ID")
                ' The column list and the VALUES below must stay in the same order, 35 entries
                ' each. The DIAMETRO columns come straight after FECHA, ahead of their own groups,
                ' so a new column has to go in at the same position in both.
                STR_INSERT = " INSERT INTO TBL_CLIENTES_LENTILLAS (ID_CLIENTE, ID_USUARIO, EMPLEADO, MARCA, FECHA, DIAMETRO_UD, DIAMETRO_UE, GR_PROPIA,"
                STR_INSERT &= " RADIO_UD, ESFERA_UD, CILINDRO_UD, EJE_UD, ZOPTICA_UD, ADICION_UD, AV_UD,"
                STR_INSERT &= " RADIO_UE, ESFERA_UE, CILINDRO_UE, EJE_UE, ZOPTICA_UE, ADICION_UE, AV_UE,"
                STR_INSERT &= " MM1_UD, MM2_UD, EJEL_UD, DPT1_UD, DPT2_UD,  MM1_UE, MM2_UE, EJEL_UE, DPT1_UE, DPT2_UE,"
                STR_INSERT &= " NOTAS, OBSERVACIONES, ELIMINADO) VALUES ("
                STR_INSERT &= LID_CLIENTE & "," & LID_LOGIN & ","
                ' The employee goes through SQL_FORMATO with type argument 7, while CARGAR reads
                ' it back with 6, the argument used for the other text fields.
                STR_INSERT &= SQL_FORMATO(CMB_EMPLEADO.Text, 7, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_MARCA.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_DIAMETRO_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_DIAMETRO_UE.Text, 6, 2) & ","
                STR_INSERT &= BOOL_FORMATO(RB_PROPIA.Checked) & ","
                STR_INSERT &= SQL_FORMATO(TXT_RADIO_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_ESFERA_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_CILINDRO_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_EJE_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_ZOPTICA_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_ADICION_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_AV_UD.Text, 6, 2) & ","

                STR_INSERT &= SQL_FORMATO(TXT_RADIO_UE.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_ESFERA_UE.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_CILINDRO_UE.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_EJE_UE.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_ZOPTICA_UE.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_ADICION_UE.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_AV_UE.Text, 6, 2) & ","

                STR_INSERT &= SQL_FORMATO(TXT_MM1_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_MM2_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_EJEL_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_DPT1_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_DPT2_UD.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_MM1_UE.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_MM2_UE.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_EJEL_UE.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_DPT1_UE.Text, 6, 2) & ","
                STR_INSERT &= SQL_FORMATO(TXT_DPT2_UE.Text, 6, 2) & ","

                STR_INSERT &= SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2) & ","
                ' ELIMINADO is written as 0, so a new row shows up in the navigation queries
                ' straight away.
                STR_INSERT &= SQL_FORMATO(TXT_OBSERVACIONES2.Text, 6, 2) & ",0)"

            Case 1 'EDICION
                STR_INSERT = "UPDATE TBL_CLIENTES_LENTILLAS SET"
                STR_INSERT &= " EMPLEADO = " & SQL_FORMATO(CMB_EMPLEADO.Text, 7, 2) & ","
                STR_INSERT &= " MARCA = " & SQL_FORMATO(TXT_MARCA.Text, 6, 2) & ","
                STR_INSERT &= " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_INSERT &= " DIAMETRO_UD = " & SQL_FORMATO(TXT_DIAMETRO_UD.Text, 6, 2) & ","
                STR_INSERT &= " DIAMETRO_UE = " & SQL_FORMATO(TXT_DIAMETRO_UE.Text, 6, 2) & ","
                STR_INSERT &= " GR_PROPIA = " & BOOL_FORMATO(RB_PROPIA.Checked) & ","

                STR_INSERT &= " RADIO_UD = " & SQL_FORMATO(TXT_RADIO_UD.Text, 6, 2) & ","
                STR_INSERT &= " ESFERA_UD = " & SQL_FORMATO(TXT_ESFERA_UD.Text, 6, 2) & ","
                STR_INSERT &= " CILINDRO_UD = " & SQL_FORMATO(TXT_CILINDRO_UD.Text, 6, 2) & ","
                STR_INSERT &= " EJE_UD = " & SQL_FORMATO(TXT_EJE_UD.Text, 6, 2) & ","
                STR_INSERT &= " ZOPTICA_UD = " & SQL_FORMATO(TXT_ZOPTICA_UD.Text, 6, 2) & ","
                STR_INSERT &= " ADICION_UD = " & SQL_FORMATO(TXT_ADICION_UD.Text, 6, 2) & ","
                STR_INSERT &= " AV_UD = " & SQL_FORMATO(TXT_AV_UD.Text, 6, 2) & ","

                STR_INSERT &= " RADIO_UE = " & SQL_FORMATO(TXT_RADIO_UE.Text, 6, 2) & ","
                STR_INSERT &= " ESFERA_UE = " & SQL_FORMATO(TXT_ESFERA_UE.Text, 6, 2) & ","
                STR_INSERT &= " CILINDRO_UE = " & SQL_FORMATO(TXT_CILINDRO_UE.Text, 6, 2) & ","
                STR_INSERT &= " EJE_UE = " & SQL_FORMATO(TXT_EJE_UE.Text, 6, 2) & ","
                STR_INSERT &= " ZOPTICA_UE = " & SQL_FORMATO(TXT_ZOPTICA_UE.Text, 6, 2) & ","
                STR_INSERT &= " ADICION_UE = " & SQL_FORMATO(TXT_ADICION_UE.Text, 6, 2) & ","
                STR_INSERT &= " AV_UE = " & SQL_FORMATO(TXT_AV_UE.Text, 6, 2) & ","

                STR_INSERT &= " MM1_UD = " & SQL_FORMATO(TXT_MM1_UD.Text, 6, 2) & ","
                STR_INSERT &= " MM2_UD = " & SQL_FORMATO(TXT_MM2_UD.Text, 6, 2) & ","
                STR_INSERT &= " EJEL_UD = " & SQL_FORMATO(TXT_EJEL_UD.Text, 6, 2) & ","
                STR_INSERT &= " DPT1_UD = " & SQL_FORMATO(TXT_DPT1_UD.Text, 6, 2) & ","
                STR_INSERT &= " DPT2_UD = " & SQL_FORMATO(TXT_DPT2_UD.Text, 6, 2) & ","

                STR_INSERT &= " MM1_UE = " & SQL_FORMATO(TXT_MM1_UE.Text, 6, 2) & ","
                STR_INSERT &= " MM2_UE = " & SQL_FORMATO(TXT_MM2_UE.Text, 6, 2) & ","
                STR_INSERT &= " EJEL_UE = " & SQL_FORMATO(TXT_EJEL_UE.Text, 6, 2) & ","
                STR_INSERT &= " DPT1_UE = " & SQL_FORMATO(TXT_DPT1_UE.Text, 6, 2) & ","
                STR_INSERT &= " DPT2_UE = " & SQL_FORMATO(TXT_DPT2_UE.Text, 6, 2) & ","

                STR_INSERT &= " NOTAS = " & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2) & ","
                STR_INSERT &= " OBSERVACIONES = " & SQL_FORMATO(TXT_OBSERVACIONES2.Text, 6, 2)

                ' The user condition means a row belonging to another user is never changed, even
                ' when the ID matches.
                STR_INSERT &= " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End Select

        ' A failed statement leaves INT_ACCION and LID_LOCAL as they were, so a retry runs the
        ' same INSERT or UPDATE again.
        If Not SQL_QUERY(STR_INSERT, "", "") Then
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' Takes the highest ID for this customer and user as the new row's ID. Example: with rows
        ' 5 and 9 already stored and the insert getting 14, LID_LOCAL becomes 14.
        If INT_ACCION = 2 Then LID_LOCAL = LNG_SCALAR("SELECT MAX(ID) FROM TBL_CLIENTES_LENTILLAS WHERE ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        ' Switching to edit mode stops the next save from inserting a duplicate, for example when
        ' the user prints twice from the same new record.
        INT_ACCION = 1
        Return True
    End Function

    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        ' Saves first so the ticket is printed from the stored row under its final ID. If the save
        ' fails, nothing is printed.
        If GUARDAR() Then IMPRIMIR_TICKET("LENTILLAS", LID_LOCAL)
    End Sub

    Private Sub ImprimirA4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirA4ToolStripMenuItem.Click
        ' Passes the saved row's ID as the report's selection on CS_REPORT_LENTILLAS.ID, so the A4
        ' report shows only this record.
        If GUARDAR() Then My.Forms.FRM_REPORTS.Ficha("CLIENTE LENTILLAS.RPT", "{CS_REPORT_LENTILLAS.ID} = " & LID_LOCAL)
    End Sub
End Class
