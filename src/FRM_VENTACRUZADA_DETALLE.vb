Option Explicit On
''' <summary>
''' Edits a single campaign row in TBL_MARKETING_VENTACRUZADA. Callers use Ficha, which sets the
''' mode and record id, resets the controls, fills the three filter combos, loads the record when
''' editing, and then shows the form modally.
''' </summary>
Public Class FRM_VENTACRUZADA_DETALLE
    ''' <summary>
    ''' Id of the campaign being edited. It stays 0 when Ficha is called without an id, which is the
    ''' add case. The update, the delete and the ticket grid all filter by this value.
    ''' </summary>
    Private LID_LOCAL As Long = 0
    ''' <summary>
    ''' Mode passed to Ficha: 1 edits an existing row and 2 adds a new one. For any other value,
    ''' GUARDAR builds no SQL and CMD_ELIMINAR does nothing.
    ''' </summary>
    Private INT_ACCION As Integer

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the modal form ends the ShowDialog call at the end of Ficha.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Load runs inside ShowDialog, after Ficha has already filled the combos and loaded the
    ''' record. Without access the form is disposed before the user sees it.
    ''' </summary>
    Private Sub FRM_VENTACRUZADA_DETALLE_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        If BLN_SEG(INT_BLNSEG.VENTACRUZADA) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' Read-only users get the save button disabled here as well as in Ficha, so it stays off
        ' even if something re-enabled it.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_GUARDAR.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Sets the defaults for a new campaign. The range starts today and ends three months later,
    ''' for example 10 March to 10 June. Ficha calls this before refilling the combos, so an edit
    ''' starts from these values and only overwrites the fields that CARGAR finds.
    ''' </summary>
    Private Sub LIMPIAR()
        CHK_ACTIVO.Checked = True
        DTP_FECHA_DESDE.Value = Today
        DTP_FECHA_HASTA.Value = DateAdd(DateInterval.Month, 3, Today)
        TXT_IMPORTE.Text = "0"
        TXT_NOMBRE.Text = ""
        CMB_TIPO.Text = "TODOS"
        CMB_FAMILIA.SelectedValue = 0
        CMB_MARCA.SelectedValue = 0
        CMB_REFERENCIA.SelectedValue = 0
        TXT_MENSAJE.Text = ""
    End Sub

    ''' <summary>
    ''' Only the combo that matches the chosen type stays enabled. The others are cleared because
    ''' GUARDAR writes brand, family and reference on every save, so leftovers would be stored with
    ''' the wrong type. The reference combo is cleared through SelectedValue = 0 because it is keyed
    ''' by ID, while family and brand are keyed by text.
    ''' </summary>
    Private Sub CMB_TIPO_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CMB_TIPO.SelectedIndexChanged
        Select Case CMB_TIPO.Text
            Case "TODOS"
                CMB_FAMILIA.Enabled = False
                CMB_FAMILIA.Text = ""
                CMB_MARCA.Enabled = False
                CMB_MARCA.Text = ""
                CMB_REFERENCIA.Enabled = False
                CMB_REFERENCIA.SelectedValue = 0
            Case "GRUPO/FAMILIA"
                CMB_FAMILIA.Enabled = True
                CMB_MARCA.Enabled = False
                CMB_MARCA.Text = ""
                CMB_REFERENCIA.Enabled = False
                CMB_REFERENCIA.SelectedValue = 0
            Case "MARCA"
                CMB_FAMILIA.Enabled = False
                CMB_FAMILIA.Text = ""
                CMB_MARCA.Enabled = True
                CMB_REFERENCIA.Enabled = False
                CMB_REFERENCIA.SelectedValue = 0
            Case "REFERENCIA"
                CMB_FAMILIA.Enabled = False
                CMB_FAMILIA.Text = ""
                CMB_MARCA.Enabled = False
                CMB_MARCA.Text = ""
                CMB_REFERENCIA.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' With sACCION 1 the record LID is loaded; with 2 the name box gets focus for a new entry. The
    ''' call blocks at ShowDialog until the form is disposed.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional LID As Long = 0)
        Dim STR_SQL As String = ""

        INT_ACCION = sACCION
        LID_LOCAL = LID

        LIMPIAR()
        ' Save is set again on every call because CARGAR disables it after a load error.
        CMD_GUARDAR.Enabled = Not BLN_SEG(INT_BLNSEG.SOLOLECTURA)

        'GRUPOS
        STR_SQL = "SELECT NULL AS GRUPO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        ' The first SELECT adds one NULL row, taken from the login's row in TBL_DATOS_CONTROL, so
        ' the combo has a blank choice. UNION merges it with the distinct groups. When LID_GRUPO >
        ' 0 and BLN_REFERENCIAS are both set, the list covers the whole group; otherwise it covers
        ' only the login's own references.
        STR_SQL = STR_SQL & " UNION SELECT DISTINCT GRUPO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
        End If
        STR_SQL = STR_SQL & " ORDER BY GRUPO "
        LLENAR_COMBO(CMB_FAMILIA, STR_SQL, "GRUPO", "GRUPO")

        'MARCAS
        STR_SQL = "SELECT NULL AS MARCA FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        ' Same blank-row and scope pattern as the group list, here for brands.
        STR_SQL = STR_SQL & " UNION SELECT DISTINCT MARCA FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
        End If
        STR_SQL = STR_SQL & " ORDER BY MARCA "
        LLENAR_COMBO(CMB_MARCA, STR_SQL, "MARCA", "MARCA")

        'REFERENCIAS
        STR_SQL = "SELECT 0 AS ID, NULL AS REFERENCIA FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        ' The blank row has ID 0. That matches SelectedValue = 0 in LIMPIAR and the check for 0 in
        ' VALIDAR_CONTROLES. Under UNION the column names come from the first SELECT, so
        ' DESCRIPCION is returned under REFERENCIA, the display member used below.
        STR_SQL = STR_SQL & " UNION SELECT DISTINCT ID, DESCRIPCION FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
        End If
        LLENAR_COMBO(CMB_REFERENCIA, STR_SQL, "REFERENCIA", "ID")

        Select Case sACCION
            Case 1
                CARGAR(LID_LOCAL)
            Case 2
                TXT_NOMBRE.Focus()
                TXT_NOMBRE.Select()
        End Select

        ' Blocks here until the form disposes itself through save, delete or exit.
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' The filter on ELIMINADO = 0 and the login means a deleted id or another user's id returns no
    ''' rows, so the LIMPIAR defaults remain. If several rows came back, the last one read would
    ''' win.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        Dim STR_SQL As String = "SELECT * FROM TBL_MARKETING_VENTACRUZADA "
        STR_SQL = STR_SQL & " WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID

        Dim ws As SoldaVioWs.Services = Nothing
        Dim dr As DataTableReader = Nothing
        Try
            ws = New SoldaVioWs.Services
            ws.Url = STR_SERVIDOR & "/Services.asmx"
            Dim dt As DataTable = ws.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            dr = dt.CreateDataReader
            While dr.Read
                ' The date pickers are set only for non-null dates, so a missing date keeps the
                ' LIMPIAR default.
                CHK_ACTIVO.Checked = LNG_FILTRO(dr("ACTIVO").ToString)
                If dr("FECHA_DESDE") IsNot DBNull.Value Then DTP_FECHA_DESDE.Text = STR_FORMATO(dr("FECHA_DESDE").ToString, 1, 2)
                If dr("FECHA_HASTA") IsNot DBNull.Value Then DTP_FECHA_HASTA.Text = STR_FORMATO(dr("FECHA_HASTA").ToString, 1, 2)
                TXT_IMPORTE.Text = LNG_FILTRO(dr("IMPORTE").ToString)
                TXT_NOMBRE.Text = dr("NOMBRE").ToString
                Select Case LNG_FILTRO(dr("TIPO").ToString)
                    Case 0
                        CMB_TIPO.Text = "TODOS"
                    Case 1
                        CMB_TIPO.Text = "GRUPO/FAMILIA"
                        CMB_FAMILIA.Text = dr("FAMILIA").ToString
                    Case 2
                        CMB_TIPO.Text = "MARCA"
                        CMB_MARCA.Text = dr("MARCA").ToString
                    Case 3
                        CMB_TIPO.Text = "REFERENCIA"
                        CMB_REFERENCIA.SelectedValue = LNG_FILTRO(dr("ID_REFERENCIA").ToString)
                End Select
                TXT_MENSAJE.Text = dr("MENSAJE").ToString
            End While

            'LLENAMOS GRID TICKETS
            LLENAR_GRID_TICKETS(LID)
        Catch ex As Exception
            ' Any failure in the service call or while reading disables save, so a partly loaded
            ' form cannot overwrite the stored row.
            MsgBox("ERROR CARGANDO LA CAMPAÑA DE VENTA CRUZADA: " & ex.Message, MsgBoxStyle.Exclamation)
            CMD_GUARDAR.Enabled = False
        Finally
            ' Runs on both success and error, so the reader and the service proxy are released
            ' either way.
            If dr IsNot Nothing Then dr.Close()
            If ws IsNot Nothing Then ws.Dispose()
            ws = Nothing
        End Try
    End Sub
    Private Sub LLENAR_GRID_TICKETS(ByVal LID As Long)
        Dim STR_SQL As String = ""

        ' The code is built as 'T' plus the trimmed number. For example, NUMERO ' 125 ' becomes
        ' 'T125'.
        STR_SQL = " SELECT A.ID, A.FECHA, 'T' + LTRIM(RTRIM(A.NUMERO)) AS CODIGO, UPPER(C.FPAGO) AS FPAGO, B.TOTAL "
        STR_SQL = STR_SQL & " FROM TBL_FACTURAS_CABECERAS A "
        STR_SQL = STR_SQL & " LEFT JOIN TBL_FACTURAS_TOTALES B ON A.ID = B.ID_FACTURA AND A.ID_USUARIO = B.ID_USUARIO "
        STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_FPAGO AS C ON A.FPAGO = C.ID "
        STR_SQL = STR_SQL & " LEFT JOIN CS_VENTACRUZADA_IMPRIMIR E ON A.ID_USUARIO = E.ID_USUARIO AND A.ID = E.ID_FACTURA "
        ' Because E.ID_VC appears in the WHERE clause, the join to CS_VENTACRUZADA_IMPRIMIR keeps
        ' only invoices that have a matching row for this campaign.
        STR_SQL = STR_SQL & " WHERE A.ELIMINADO = 0 AND A.TIPO = 2 AND A.ID_USUARIO = " & LID_LOGIN & " AND E.ID_VC = " & LID_LOCAL
        STR_SQL = STR_SQL & " ORDER BY A.FECHA DESC, A.NUMERO DESC"

        LLENAR_GRID(GRID_TICKETS, STR_SQL, True, "", "")
        ' Text is forced to black after the grid is filled.
        GRID_TICKETS.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' The form closes only when validation and the save both succeed. Otherwise it stays open so
    ''' the user can correct the data.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(sender As System.Object, e As System.EventArgs) Handles CMD_GUARDAR.Click
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                Me.Dispose()
            End If
        End If
    End Sub
    Private Function VALIDAR_CONTROLES() As Boolean
        If TXT_IMPORTE.Text = "" Then
            TXT_IMPORTE.Text = "0"
        End If
        If TXT_NOMBRE.Text = "" Then
            MsgBox("DEBE INTRODUCIR EL NOMBRE DE CAMPAÑA DE VENTA CRUZADA")
            TXT_NOMBRE.Focus()
            Return False
        End If
        If CMB_TIPO.Text = "GRUPO/FAMILIA" And CMB_FAMILIA.Text = "" Then
            MsgBox("DEBE INTRODUCIR LA FAMILIA")
            CMB_FAMILIA.Focus()
            Return False
        End If
        If CMB_TIPO.Text = "MARCA" And CMB_MARCA.Text = "" Then
            MsgBox("DEBE INTRODUCIR LA MARCA")
            CMB_MARCA.Focus()
            Return False
        End If
        ' The reference is checked by its selected id rather than its text, because the blank row
        ' has id 0.
        If CMB_TIPO.Text = "REFERENCIA" And COMBO_FORMATO(CMB_REFERENCIA) = 0 Then
            MsgBox("DEBE INTRODUCIR LA REFERENCIA")
            CMB_REFERENCIA.Focus()
            Return False
        End If
        If TXT_MENSAJE.Text = "" Then
            MsgBox("DEBE INTRODUCIR EL MENSAJE DEL PIE DE TICKET DE VENTA CRUZADA")
            TXT_MENSAJE.Focus()
            Return False
        End If
        Return True
    End Function
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""
        Dim LNG_TIPO As Long = 0

        Select Case CMB_TIPO.Text
            Case "GRUPO/FAMILIA"
                LNG_TIPO = 1
            Case "MARCA"
                LNG_TIPO = 2
            Case "REFERENCIA"
                LNG_TIPO = 3
        End Select

        ' An insert stores the login as owner with ELIMINADO = 0. An update is limited to the
        ' login's own row with this id.
        Select Case INT_ACCION
            Case 2 'AÑADIR
                STR_SQL = " INSERT INTO TBL_MARKETING_VENTACRUZADA (ID_USUARIO, ACTIVO, NOMBRE, FECHA_DESDE, FECHA_HASTA, IMPORTE, TIPO, MARCA, "
                STR_SQL = STR_SQL & " FAMILIA, ID_REFERENCIA, MENSAJE, ELIMINADO)"
                STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
                STR_SQL = STR_SQL & BOOL_FORMATO(CHK_ACTIVO.Checked) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_NOMBRE.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_FECHA_DESDE.Text, 1, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_FECHA_HASTA.Text, 1, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_IMPORTE.Text, 7, 2) & ","
                STR_SQL = STR_SQL & LNG_TIPO & ","
                STR_SQL = STR_SQL & SQL_FORMATO(CMB_MARCA.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(CMB_FAMILIA.Text, 6, 2) & ","
                STR_SQL = STR_SQL & COMBO_FORMATO(CMB_REFERENCIA) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_MENSAJE.Text, 6, 2) & ",0)"
            Case 1 'EDITAR
                STR_SQL = "UPDATE TBL_MARKETING_VENTACRUZADA SET "
                STR_SQL = STR_SQL & " ACTIVO = " & BOOL_FORMATO(CHK_ACTIVO.Checked) & ","
                STR_SQL = STR_SQL & " NOMBRE = " & SQL_FORMATO(TXT_NOMBRE.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " FECHA_DESDE = " & SQL_FORMATO(DTP_FECHA_DESDE.Text, 1, 2) & ","
                STR_SQL = STR_SQL & " FECHA_HASTA = " & SQL_FORMATO(DTP_FECHA_HASTA.Text, 1, 2) & ","
                STR_SQL = STR_SQL & " IMPORTE = " & SQL_FORMATO(TXT_IMPORTE.Text, 7, 2) & ","
                STR_SQL = STR_SQL & " TIPO = " & LNG_TIPO & ","
                STR_SQL = STR_SQL & " MARCA = " & SQL_FORMATO(CMB_MARCA.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " FAMILIA = " & SQL_FORMATO(CMB_FAMILIA.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " ID_REFERENCIA = " & COMBO_FORMATO(CMB_REFERENCIA) & ","
                STR_SQL = STR_SQL & " MENSAJE = " & SQL_FORMATO(TXT_MENSAJE.Text, 6, 2)
                STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End Select
        ' On failure the mode stays unchanged and False keeps the form open.
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ACTUALIZANDO LA CAMPAÑA DE VENTA CRUZADA")
            Return False
        End If

        INT_ACCION = 1
        Return True
    End Function

    Private Sub CMD_ELIMINAR_Click(sender As System.Object, e As System.EventArgs) Handles CMD_ELIMINAR.Click
        ' Only Yes proceeds; No and Cancel both leave the record alone.
        If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO " & LID_LOCAL) = vbYes Then
            Select Case INT_ACCION
                ' In add mode nothing has been stored yet, so the form just closes.
                Case 2
                    Me.Dispose()
                Case 1
                    ' This is a soft delete. Setting ELIMINADO = 1 hides the row from CARGAR,
                    ' which only reads rows with ELIMINADO = 0.
                    Dim STR_SQL As String = "UPDATE TBL_MARKETING_VENTACRUZADA SET ELIMINADO = 1 " & _
                    " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(STR_SQL, "", "") Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F2 opens a search over the login's references, using the typed text to match description or
    ''' brand.
    ''' </summary>
    Private Sub CMB_REFERENCIA_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles CMB_REFERENCIA.KeyDown
        Dim LID_SELECCION As Long = 0

        Select Case e.KeyCode
            Case Keys.F2
                ' Single quotes are doubled so the text can sit inside the SQL literal. For
                ' example, 50'S becomes 50''S.
                Dim STR_BUSQUEDA As String = Replace(CMB_REFERENCIA.Text, "'", "''")
                Dim STR_SQL As String = "SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
                STR_SQL = STR_SQL & " AND (DESCRIPCION LIKE '%" & STR_BUSQUEDA & "%' OR MARCA LIKE '%" & STR_BUSQUEDA & "%')"
                My.Forms.FRM_SELECCION.FICHA(STR_SQL, "BUSCAR REFERENCIA")
                LID_SELECCION = My.Forms.FRM_SELECCION.ID_BUSCADO
                ' Only a positive id is applied, so a search that returns 0 keeps the current
                ' selection.
                If LID_SELECCION > 0 Then
                    CMB_REFERENCIA.SelectedValue = LID_SELECCION
                End If
            Case Else
        End Select
    End Sub
End Class
