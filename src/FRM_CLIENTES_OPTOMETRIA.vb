''' <summary>
''' Edits one optometry record of a client in a modal window, covering lens type, date, heights,
''' per-eye prescription values, serial numbers and brands. Ficha sets the mode and client, clears
''' the controls with LIMPIAR, loads an existing row through CARGAR in edit mode and then shows the
''' dialog. While editing, PageUp and PageDown move to the neighbouring undeleted record of the same
''' client and user. GUARDAR builds an INSERT or UPDATE from the controls, and both print commands
''' save first so they print the stored row. The mode in INT_ACCION and the record ID in LID_LOCAL
''' are shared by every handler, and a successful save switches the form into edit mode.
''' </summary>
Public Class FRM_CLIENTES_OPTOMETRIA
    ''' <summary>
    ''' Mode of the form: 1 edits the row in LID_LOCAL, 2 creates a new row; GUARDAR sets it to 1
    ''' after any successful save.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' ID of the row on screen; 0 means no row is loaded, and record navigation stays off while it
    ''' is 0.
    ''' </summary>
    Dim LID_LOCAL As Long = 0
    Dim LID_CLIENTE As Long = 0
    Dim LID_FACTURA As Long = 0
    Dim LID_DEUDA As Long = 0
    ''' <summary>
    ''' Key navigation works only in edit mode with a loaded row; in every other state the key goes
    ''' to the base handling unchanged.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim STR_SQL As String = ""
        If INT_ACCION <> 1 Or LID_LOCAL = 0 Then Return MyBase.ProcessCmdKey(msg, keyData)
        ' For a key-down message WParam holds the bare virtual-key code, so the case is matched
        ' without regard to which modifier keys are held.
        Select Case msg.WParam.ToInt32
            Case Keys.PageUp
                ' Descending order with TOP 1 picks the nearest smaller ID, filtered to rows not
                ' soft-deleted that belong to this client and the logged-in user.
                STR_SQL = "SELECT TOP 1 ID FROM TBL_CLIENTES_OPTOMETRIA WHERE ELIMINADO = 0 AND ID < " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY ID DESC"
                Dim LID = LNG_SCALAR(STR_SQL, "", "")
                ' If the scalar comes back as zero, the current record stays on screen; the key is
                ' consumed either way.
                If LID < LID_LOCAL And LID > 0 Then
                    CARGAR(LID)
                End If
                Return True
            Case Keys.PageDown
                ' Mirror of PageUp: ascending order picks the nearest larger ID. For example, with
                ' rows 4, 7 and 9 and row 7 loaded, PageDown loads 9 and PageUp loads 4.
                STR_SQL = "SELECT TOP 1 ID FROM TBL_CLIENTES_OPTOMETRIA WHERE ELIMINADO = 0 AND ID > " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY ID"
                Dim LID = LNG_SCALAR(STR_SQL, "", "")
                If LID > LID_LOCAL And LID > 0 Then
                    CARGAR(LID)
                End If
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
#Region "FUNCION CARGAR"
    ''' <summary>
    ''' Entry point for the form; it must be called instead of Show, because it sets the state every
    ''' handler relies on and then blocks in ShowDialog until the form is disposed.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, ByVal ID_CLIENTE As Long, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        LID_CLIENTE = ID_CLIENTE

        CMB_EMPLEADO.Items.Clear()
        ' The employee list is the numbers 1 to LID_NUMERO_EMPLEADOS; the stored EMPLEADO value is
        ' one of these numbers as text.
        For i As Integer = 1 To CInt(LID_NUMERO_EMPLEADOS)
            CMB_EMPLEADO.Items.Add(i)
        Next

        ' Clearing comes before loading, so any control the query does not fill keeps its blank
        ' default. Load (and its permission checks) runs only later, inside ShowDialog.
        LIMPIAR()
        Select Case sACCION
            Case Is = 1
                CARGAR(LID_LOCAL)
            Case Is = 2
                DTP_FECHA.Focus()
        End Select
        Me.ShowDialog()
    End Sub
    Private Sub LIMPIAR()
        CMB_TIPO_LENTE.Text = ""
        ' Defaults for a new record: employee 1, today's date and a spectacle frame of the
        ' customer's own.
        CMB_EMPLEADO.Text = "1"
        DTP_FECHA.Value = Today
        TXT_ALTURA_UE.Text = ""
        TXT_ALTURA_UD.Text = ""
        RB_PROPIA.Checked = True

        TXT_EJE_OPTICA_UD.Text = ""
        TXT_CIL_OPTICA_UD.Text = ""
        TXT_ESFVLI_OPTICA_UD.Text = ""
        ' Clearing the sphere and addition boxes fires the TextChanged handlers, which also empty
        ' the near-vision sphere box.
        TXT_ADICION_OPTICA_UD.Text = ""
        TXT_ESFVP_OPTICA_UD.Text = ""
        TXT_CENTROS_OPTICA_UD.Text = ""
        TXT_PRISMA_UD.Text = ""
        TXT_AV_UD.Text = ""
        TXT_AVBIN_UD.Text = ""

        TXT_EJE_OPTICA_UE.Text = ""
        TXT_CIL_OPTICA_UE.Text = ""
        TXT_ESFVLI_OPTICA_UE.Text = ""
        TXT_ADICION_OPTICA_UE.Text = ""
        TXT_ESFVP_OPTICA_UE.Text = ""
        TXT_PRISMA_UE.Text = ""
        TXT_AV_UE.Text = ""
        TXT_AVBIN_UE.Text = ""
        TXT_OBSERVACIONES.Text = ""
        TXT_OBSERVACIONES2.Text = ""

        TXT_SN_OD.Text = ""
        TXT_SN_OI.Text = ""
        TXT_MARCA_OD.Text = ""
        TXT_MARCA_OI.Text = ""
    End Sub
    Private Sub CARGAR(ByVal LID As Long)
        Dim BLNPROPIA As Boolean = True
        ' LID_LOCAL is updated before the query, so navigation continues from this ID even when
        ' loading fails.
        LID_LOCAL = LID
        ' Rows are also filtered by the logged-in user, so an ID of another user loads nothing and
        ' the cleared controls remain.
        Dim STR_SQL As String = "SELECT * FROM TBL_CLIENTES_OPTOMETRIA WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        Dim ws As SoldaVioWs.Services = Nothing
        Dim dr As DataTableReader = Nothing
        Try
            ws = New SoldaVioWs.Services
            ws.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DAT_DATOS As DataTable
            ' The query is run through the web service at STR_SERVIDOR, authenticated with
            ' STR_TOKEN against STR_BD.
            DAT_DATOS = ws.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            dr = DAT_DATOS.CreateDataReader
            While dr.Read

                CMB_EMPLEADO.Text = STR_FORMATO(dr("EMPLEADO").ToString.Trim, 6, 2)

                CMB_TIPO_LENTE.Text = STR_FORMATO(dr("TIPO_LENTE").ToString.Trim, 6, 2)
                If Not dr("FECHA") Is DBNull.Value Then
                    DTP_FECHA.Text = STR_FORMATO(dr("FECHA").ToString.Trim, 1, 2)
                End If
                TXT_ALTURA_UE.Text = STR_FORMATO(dr("ALTURA_UE").ToString.Trim, 6, 2)
                TXT_ALTURA_UD.Text = STR_FORMATO(dr("ALTURA_UD").ToString.Trim, 6, 2)
                ' A null or false GR_PROPIA selects RB_AJENA; since BLNPROPIA is always True, any
                ' true value selects RB_PROPIA.
                Dim BLNAUX = dr("GR_PROPIA") IsNot System.DBNull.Value AndAlso CBool(dr("GR_PROPIA").ToString.Trim)
                If BLNAUX = False Then
                    RB_AJENA.Checked = True
                ElseIf BLNAUX = BLNPROPIA Then
                    RB_PROPIA.Checked = True
                End If

                TXT_EJE_OPTICA_UD.Text = STR_FORMATO(dr("EJE_UD").ToString.Trim, 6, 2)
                TXT_CIL_OPTICA_UD.Text = STR_FORMATO(dr("CIL_UD").ToString.Trim, 6, 2)
                ' Sphere-related values are shown with a dot as decimal separator; the TextChanged
                ' handlers turn the dot back into a comma before converting.
                TXT_ESFVLI_OPTICA_UD.Text = STR_FORMATO(dr("ESFVLI_UD").ToString.Trim, 6, 2).Replace(",", ".")
                TXT_ADICION_OPTICA_UD.Text = STR_FORMATO(dr("ADICION_UD").ToString.Trim, 6, 2).Replace(",", ".")
                ' Setting the sphere and addition boxes above already recomputed this box;
                ' assigning the stored value afterwards makes the saved figure win over the
                ' recalculated one.
                TXT_ESFVP_OPTICA_UD.Text = STR_FORMATO(dr("ESFVP_UD").ToString.Trim, 6, 2).Replace(",", ".")
                TXT_CENTROS_OPTICA_UD.Text = STR_FORMATO(dr("CENTROS_UD").ToString.Trim, 6, 2)
                TXT_PRISMA_UD.Text = STR_FORMATO(dr("PRISMA_UD").ToString.Trim, 6, 2)
                TXT_AV_UD.Text = STR_FORMATO(dr("AV_UD").ToString.Trim, 6, 2)
                TXT_AVBIN_UD.Text = STR_FORMATO(dr("AVBIN_UD").ToString.Trim, 6, 2)

                TXT_EJE_OPTICA_UE.Text = STR_FORMATO(dr("EJE_UE").ToString.Trim, 6, 2)
                TXT_CIL_OPTICA_UE.Text = STR_FORMATO(dr("CIL_UE").ToString.Trim, 6, 2)
                TXT_ESFVLI_OPTICA_UE.Text = STR_FORMATO(dr("ESFVLI_UE").ToString.Trim, 6, 2).Replace(",", ".")
                TXT_ADICION_OPTICA_UE.Text = STR_FORMATO(dr("ADICION_UE").ToString.Trim, 6, 2).Replace(",", ".")
                TXT_ESFVP_OPTICA_UE.Text = STR_FORMATO(dr("ESFVP_UE").ToString.Trim, 6, 2).Replace(",", ".")
                TXT_CENTROS_OPTICA_UE.Text = STR_FORMATO(dr("CENTROS_UE").ToString.Trim, 6, 2)
                TXT_PRISMA_UE.Text = STR_FORMATO(dr("PRISMA_UE").ToString.Trim, 6, 2)
                TXT_AV_UE.Text = STR_FORMATO(dr("AV_UE").ToString.Trim, 6, 2)
                TXT_AVBIN_UE.Text = STR_FORMATO(dr("AVBIN_UE").ToString.Trim, 6, 2)

                ' NOTAS feeds the first observations box and OBSERVACIONES the second, the same
                ' pairing GUARDAR uses when writing.
                TXT_OBSERVACIONES.Text = STR_FORMATO(dr("NOTAS").ToString.Trim, 6, 2)
                TXT_OBSERVACIONES2.Text = STR_FORMATO(dr("OBSERVACIONES").ToString.Trim, 6, 2)

                TXT_SN_OD.Text = STR_FORMATO(dr("SN_OD").ToString.Trim, 6, 2)
                TXT_SN_OI.Text = STR_FORMATO(dr("SN_OI").ToString.Trim, 6, 2)
                TXT_MARCA_OD.Text = STR_FORMATO(dr("MARCA_OD").ToString.Trim, 6, 2)
                TXT_MARCA_OI.Text = STR_FORMATO(dr("MARCA_OI").ToString.Trim, 6, 2)
            End While
        Catch ex As Exception
            MsgBox("ERROR CARGANDO EL REGISTRO: " & Err.Description)
        Finally
            ' The reader is closed and the service proxy disposed whether the load succeeded or
            ' not.
            If dr IsNot Nothing Then dr.Close()
            If ws IsNot Nothing Then ws.Dispose()
            ws = Nothing
        End Try
    End Sub
#End Region
#Region "FUNCION ELIMINAR"
    ''' <summary>
    ''' A new record has nothing stored yet, so this button only closes the form in mode 2.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(sender As System.Object, e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Select Case INT_ACCION
            Case 2
                Me.Dispose()
            Case 1
                ' Only Yes deletes; No and Cancel both leave the record and the form open.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", vbYesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    ' Soft delete: the row stays in the table with ELIMINADO = 1, which keeps it
                    ' out of PageUp and PageDown results.
                    Dim STR_SQL As String = "UPDATE TBL_CLIENTES_OPTOMETRIA SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(STR_SQL, "", "") Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
                End If
        End Select
    End Sub
#End Region
#Region "FUNCION GUARDAR"
    Private Sub CMD_GUARDAR_Click(sender As System.Object, e As System.EventArgs) Handles CMD_GUARDAR.Click
        If GUARDAR() Then Me.Dispose()
    End Sub
    ''' <summary>
    ''' Writes the controls to the table and returns True on success; on failure it shows a message
    ''' and leaves mode and ID unchanged.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""

        ' An employee is the only required field; the save stops here before any SQL is built.
        If CMB_EMPLEADO.Text = "" Then
            MsgBox("DEBE ESPECIFICAR UN EMPLEADO")
            CMB_EMPLEADO.Focus()
            Return False
        End If
        Select Case INT_ACCION
            Case Is = 2
                LID_LOCAL = OBTENER_ID("TBL_CLIENTES_OPTOMETRIA", "ID")
                ' The INSERT column list has no ID column; the values below must stay in exactly
                ' this column order, for example ALTURA_UD before ALTURA_UE.
                STR_SQL = " INSERT INTO TBL_CLIENTES_OPTOMETRIA (ID_CLIENTE, ID_USUARIO, EMPLEADO, TIPO_LENTE, FECHA, ALTURA_UD, ALTURA_UE, GR_PROPIA,"
                STR_SQL &= " EJE_UD, CIL_UD, ESFVLI_UD, ADICION_UD, ESFVP_UD, CENTROS_UD, PRISMA_UD, AV_UD, AVBIN_UD,"
                STR_SQL &= " EJE_UE, CIL_UE, ESFVLI_UE, ADICION_UE, ESFVP_UE, CENTROS_UE, PRISMA_UE, AV_UE, AVBIN_UE,"
                STR_SQL &= " SN_OD, SN_OI, MARCA_OD, MARCA_OI, NOTAS, OBSERVACIONES, ELIMINADO) VALUES ("
                STR_SQL &= LID_CLIENTE & "," & LID_LOGIN & ","


                STR_SQL &= SQL_FORMATO(CMB_EMPLEADO.Text, 7, 2) & ","

                STR_SQL &= SQL_FORMATO(CMB_TIPO_LENTE.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_ALTURA_UD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_ALTURA_UE.Text, 6, 2) & ","
                STR_SQL &= BOOL_FORMATO(RB_PROPIA.Checked) & ","

                STR_SQL &= SQL_FORMATO(TXT_EJE_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_CIL_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_ESFVLI_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_ADICION_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_ESFVP_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_CENTROS_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_PRISMA_UD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_AV_UD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_AVBIN_UD.Text, 6, 2) & ","

                STR_SQL &= SQL_FORMATO(TXT_EJE_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_CIL_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_ESFVLI_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_ADICION_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_ESFVP_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_CENTROS_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_PRISMA_UE.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_AV_UE.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_AVBIN_UE.Text, 6, 2) & ","

                STR_SQL &= SQL_FORMATO(TXT_SN_OD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_SN_OI.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_MARCA_OD.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_MARCA_OI.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2) & ","
                ' ELIMINADO is written as 0, so the new row is visible to navigation straight
                ' away.
                STR_SQL &= SQL_FORMATO(TXT_OBSERVACIONES2.Text, 6, 2) & ",0)"
            Case Is = 1
                STR_SQL = "UPDATE TBL_CLIENTES_OPTOMETRIA SET"

                STR_SQL &= " EMPLEADO = " & SQL_FORMATO(CMB_EMPLEADO.Text, 7, 2) & ","

                STR_SQL &= " TIPO_LENTE = " & SQL_FORMATO(CMB_TIPO_LENTE.Text, 6, 2) & ","
                STR_SQL &= " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL &= " ALTURA_UD = " & SQL_FORMATO(TXT_ALTURA_UD.Text, 6, 2) & ","
                STR_SQL &= " ALTURA_UE = " & SQL_FORMATO(TXT_ALTURA_UE.Text, 6, 2) & ","
                STR_SQL &= " GR_PROPIA = " & BOOL_FORMATO(RB_PROPIA.Checked) & ","

                STR_SQL &= " EJE_UD = " & SQL_FORMATO(TXT_EJE_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= " CIL_UD = " & SQL_FORMATO(TXT_CIL_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= " ESFVLI_UD = " & SQL_FORMATO(TXT_ESFVLI_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= " ADICION_UD = " & SQL_FORMATO(TXT_ADICION_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= " ESFVP_UD = " & SQL_FORMATO(TXT_ESFVP_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= " CENTROS_UD = " & SQL_FORMATO(TXT_CENTROS_OPTICA_UD.Text, 6, 2) & ","
                STR_SQL &= " PRISMA_UD = " & SQL_FORMATO(TXT_PRISMA_UD.Text, 6, 2) & ","
                STR_SQL &= " AV_UD = " & SQL_FORMATO(TXT_AV_UD.Text, 6, 2) & ","
                STR_SQL &= " AVBIN_UD = " & SQL_FORMATO(TXT_AVBIN_UD.Text, 6, 2) & ","

                STR_SQL &= " EJE_UE = " & SQL_FORMATO(TXT_EJE_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= " CIL_UE = " & SQL_FORMATO(TXT_CIL_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= " ESFVLI_UE = " & SQL_FORMATO(TXT_ESFVLI_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= " ADICION_UE = " & SQL_FORMATO(TXT_ADICION_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= " ESFVP_UE = " & SQL_FORMATO(TXT_ESFVP_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= " CENTROS_UE = " & SQL_FORMATO(TXT_CENTROS_OPTICA_UE.Text, 6, 2) & ","
                STR_SQL &= " PRISMA_UE = " & SQL_FORMATO(TXT_PRISMA_UE.Text, 6, 2) & ","
                STR_SQL &= " AV_UE = " & SQL_FORMATO(TXT_AV_UE.Text, 6, 2) & ","
                STR_SQL &= " AVBIN_UE = " & SQL_FORMATO(TXT_AVBIN_UE.Text, 6, 2) & ","

                STR_SQL &= " SN_OD = " & SQL_FORMATO(TXT_SN_OD.Text, 6, 2) & ","
                STR_SQL &= " SN_OI = " & SQL_FORMATO(TXT_SN_OI.Text, 6, 2) & ","
                STR_SQL &= " MARCA_OD = " & SQL_FORMATO(TXT_MARCA_OD.Text, 6, 2) & ","
                STR_SQL &= " MARCA_OI = " & SQL_FORMATO(TXT_MARCA_OI.Text, 6, 2) & ","

                STR_SQL &= "NOTAS = " & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2) & ","
                STR_SQL &= "OBSERVACIONES = " & SQL_FORMATO(TXT_OBSERVACIONES2.Text, 6, 2)

                ' The update is limited to the loaded ID and the logged-in user, matching the
                ' filter used when loading.
                STR_SQL &= " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End Select
        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        Else
            ' After an insert, LID_LOCAL is read back as the highest ID for this client and user,
            ' so print and delete act on the new row.
            If INT_ACCION = 2 Then LID_LOCAL = LNG_SCALAR("SELECT MAX(ID) FROM TBL_CLIENTES_OPTOMETRIA WHERE ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            ' Switching to edit mode makes a second save, such as the one a print command does,
            ' update this row instead of inserting another.
            INT_ACCION = 1
            Return True
        End If
    End Function
#End Region
#Region "FUNCION SUMAR ESFERA"
    ''' <summary>
    ''' Near-vision sphere equals distance sphere plus addition, recomputed whenever either box
    ''' changes; it is filled only when the addition is positive. For example, -1.50 and 2.00 give
    ''' 0.5, shown as "+0.5", while -3 and 1 give "-2".
    ''' </summary>
    Private Sub TXT_ESFVLI_OPTICA_UD_TextChanged(sender As System.Object, e As System.EventArgs) Handles TXT_ESFVLI_OPTICA_UD.TextChanged, TXT_ADICION_OPTICA_UD.TextChanged
        Dim SENF As Double = 0
        Dim ADIC As Double = 0
        ' The dot is swapped for a comma before CDbl, so the conversion expects a culture whose
        ' decimal separator is a comma; text that is not numeric counts as 0.
        If IsNumeric(TXT_ESFVLI_OPTICA_UD.Text) Then SENF = CDbl(TXT_ESFVLI_OPTICA_UD.Text.Replace(".", ","))
        If IsNumeric(TXT_ADICION_OPTICA_UD.Text) Then ADIC = CDbl(TXT_ADICION_OPTICA_UD.Text.Replace(".", ","))
        If ADIC > 0 Then
            Dim TOTAL As Double = ADIC + SENF
            ' A plus sign is added only for a positive total; a total of exactly 0 is shown as "0"
            ' and negative totals carry their own minus sign.
            If TOTAL > 0 Then
                TXT_ESFVP_OPTICA_UD.Text = "+" & TOTAL.ToString.Replace(",", ".")
            Else
                TXT_ESFVP_OPTICA_UD.Text = TOTAL.ToString.Replace(",", ".")
            End If
        Else
            TXT_ESFVP_OPTICA_UD.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same calculation for the other eye's sphere, addition and near-vision sphere boxes.
    ''' </summary>
    Private Sub TXT_ESFVLI_OPTICA_UE_TextChanged(sender As System.Object, e As System.EventArgs) Handles TXT_ESFVLI_OPTICA_UE.TextChanged, TXT_ADICION_OPTICA_UE.TextChanged
        Dim SENF As Double = 0
        Dim ADIC As Double = 0
        If IsNumeric(TXT_ESFVLI_OPTICA_UE.Text) Then SENF = CDbl(TXT_ESFVLI_OPTICA_UE.Text.Replace(".", ","))
        If IsNumeric(TXT_ADICION_OPTICA_UE.Text) Then ADIC = CDbl(TXT_ADICION_OPTICA_UE.Text.Replace(".", ","))
        If ADIC > 0 Then
            Dim TOTAL As Double = ADIC + SENF
            If TOTAL > 0 Then
                TXT_ESFVP_OPTICA_UE.Text = "+" & TOTAL.ToString.Replace(",", ".")
            Else
                TXT_ESFVP_OPTICA_UE.Text = TOTAL.ToString.Replace(",", ".")
            End If
        Else
            TXT_ESFVP_OPTICA_UE.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Shared key filter for the four sphere and addition boxes: digits, backspace, dot, plus,
    ''' minus and control character 3 (Ctrl+C) pass, other characters are replaced so they are not
    ''' typed.
    ''' </summary>
    Private Sub TXT_ADICION_OPTICA_UD_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_ADICION_OPTICA_UD.KeyPress, TXT_ESFVLI_OPTICA_UD.KeyPress, TXT_ESFVLI_OPTICA_UE.KeyPress, TXT_ADICION_OPTICA_UE.KeyPress
        If Not IsNumeric(e.KeyChar) And (Not e.KeyChar = Chr(Keys.Back)) And (Not e.KeyChar = ".") And (Not e.KeyChar = Chr(3)) And (Not e.KeyChar = "+") And (Not e.KeyChar = "-") Then e.KeyChar = ""
        If e.KeyChar = "." Then
            ' A dot is refused while the box is empty or holds only a plus sign, and refused if a
            ' dot is already present; after a lone minus sign it is accepted.
            If CType(sender, TextBox).Text.Replace("+", "").Length = 0 Then e.KeyChar = ""
            If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
        End If
    End Sub
#End Region
#Region "IMPRESION"
    Private Sub ImprimirTicketToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirTicketToolStripMenuItem.Click
        ' Saving first guarantees LID_LOCAL names a stored row with the current values; if saving
        ' fails nothing is printed.
        If GUARDAR() Then IMPRIMIR_TICKET("OPTOMETRIA", LID_LOCAL)
    End Sub

    Private Sub ImprimirA4ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirA4ToolStripMenuItem.Click
        If GUARDAR() Then
            ' The report is filtered to the single record by its ID.
            FRM_REPORTS.Ficha("CLIENTE OPTOMETRIA.RPT", "{CS_REPORT_OPTOMETRIAS.ID} = " & LID_LOCAL)
        End If
    End Sub
#End Region
#Region "cargar varios"
    ''' <summary>
    ''' Runs when ShowDialog opens the form, after Ficha has already filled the controls.
    ''' </summary>
    Private Sub FRM_CLIENTES_OPTOMETRIA_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        ' Without access to clients, the form is closed before it can be used.
        If Not BLN_SEG(INT_BLNSEG.CLIENTES) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' Read-only users can still view the record and navigate with PageUp and PageDown, but
        ' cannot save, delete or print from these buttons.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
        End If
        ' Deletion can also be turned off on its own through the ELIMINARADMIN permission,
        ' independently of read-only mode.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving; disposing the form ends the ShowDialog call in Ficha.
    ''' </summary>
    Private Sub CMD_SALIR_Click(sender As System.Object, e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
#End Region


End Class
