' Lists one user's due installments with filters for search text, month, year and paid state, and
' shows their totals. Load checks access, fills the month and year combos, then loads the grid
' once; every filter change, including the search box, calls LLENAR_GRID_VENCIMIENTOS, which
' rebuilds the query and recomputes the totals. Search typing is debounced through a one-second
' timer. BOOL_CARGADO keeps combo events from reloading before Load finishes. New and double-click
' open FRM_VENCIMIENTOS_DETALLE.Ficha and reload afterwards so the list reflects any changes.
Imports System.Data.SqlClient

Public Class FRM_VENCIMIENTOS_V

    Private LID_LOCAL As Long
    ''' <summary>
    ''' Paid-state filter read by LLENAR_GRID_VENCIMIENTOS: 0 shows all rows, 1 only ABONADO = 1, 2
    ''' only ABONADO = 0.
    ''' </summary>
    Private INT_HISTORICO As Integer = 0
    ''' <summary>
    ''' Debounce timer: restarted on each keystroke in TXT_BUSCAR, so the grid reloads once, a
    ''' second after typing stops.
    ''' </summary>
    Private tmrTimeNew As New Timer
    ''' <summary>
    ''' Stays False until Load ends, so setting the combos' initial values does not trigger extra
    ''' reloads.
    ''' </summary>
    Private BOOL_CARGADO As Boolean = False

    Private Sub FRM_VENCIMIENTOS_V_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Clears the first row's selection on every repaint, so no row appears highlighted until
        ' the user picks one.
        If GRID_VENCIMIENTOS.RowCount > 0 Then GRID_VENCIMIENTOS.Rows(0).Selected = False
    End Sub

    Private Sub FRM_VENCIMIENTOS_V_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_VENCIMIENTOS_V_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Stopped and released here so no tick can reload a grid on a disposed form.
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub

    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        Try
            ' Called with 2 and 0 here, and with 1 and the row ID on double-click; the grid is
            ' reloaded with the current search text afterwards.
            FRM_VENCIMIENTOS_DETALLE.Ficha(2, 0)
            LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub FRM_VENCIMIENTOS_V_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Call ASIGNAR_COLOR_FORM(Me)

        ' Without access the form is disposed before the timer handler is attached or BOOL_CARGADO
        ' is set.
        If BLN_SEG(INT_BLNSEG.VENCIMIENTOS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then CMD_NUEVO.Enabled = False

        Try
            Dim strSQL As String = ""
            strSQL = "SELECT 0 AS ID, 'TODOS' AS MES FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN & " UNION SELECT * FROM TBL_AUX_MESES"
            Call LLENAR_COMBO(CMB_MES, strSQL, "MES", "ID")

            strSQL = "SELECT DISTINCT 0 AS ID, 'TODOS' AS AÑO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
            strSQL = strSQL & " UNION SELECT DISTINCT YEAR(FECHA), CAST(YEAR(FECHA) AS NVARCHAR) FROM TBL_VENCIMIENTOS_VTO WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
            strSQL = strSQL & " UNION SELECT DISTINCT YEAR(FECHA), CAST(YEAR(FECHA) AS NVARCHAR) FROM TBL_VENCIMIENTOS_CABECERAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
            ' Adds the current year even if no record uses it yet, so selecting Today.Year below
            ' finds an entry, again only when TBL_DATOS_CONTROL has the user's row.
            strSQL = strSQL & " UNION SELECT YEAR(CURRENT_TIMESTAMP), CAST(YEAR(CURRENT_TIMESTAMP) AS NVARCHAR) FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
            Call LLENAR_COMBO(CMB_AÑO, strSQL, "AÑO", "ID")

            CMB_MES.SelectedValue = Today.Month
            CMB_AÑO.SelectedValue = Today.Year

            ' Single explicit load, since the combo changes above were ignored while BOOL_CARGADO
            ' was False.
            Call LLENAR_GRID_VENCIMIENTOS("")
            TXT_BUSCAR.Focus()

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        tmrTimeNew.Interval = 1000
        AddHandler tmrTimeNew.Tick, New EventHandler(AddressOf tmrTimeNew_Tick)
        BOOL_CARGADO = True
    End Sub

    Private Sub CMB_MES_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_MES.SelectedValueChanged, CMB_AÑO.SelectedValueChanged
        If Not BOOL_CARGADO Then Exit Sub
        Call LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not BOOL_CARGADO Then Exit Sub
        CMB_MES.SelectedValue = 0
        CMB_AÑO.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Builds the query in stages, fills the grid, then sums columns 5 (CUOTA) and 6 (pending
    ''' amount) over all loaded rows.
    ''' </summary>
    Private Sub LLENAR_GRID_VENCIMIENTOS(Optional ByVal STR_BUSQUEDA As String = "")
        Dim strSQL As String = ""
        strSQL = "SELECT ID, NUMERO, RAZON_SOCIAL, NCUOTAS, FECHA_VTO, CUOTA, "
        ' Pending equals the full installment when unpaid and 0 when paid; the totals below depend
        ' on this.
        strSQL = strSQL & " CASE WHEN ABONADO = 0 THEN CUOTA ELSE 0 END AS ID_PENDIENTE, CASE WHEN ABONADO = 0 THEN 'No' ELSE 'Si' END AS PAGADO, "
        strSQL = strSQL & " FECHA AS FECHA_FACT, TOTAL AS TOTAL_F, PAGADO AS ID_PAGADO, PENDIENTE AS TOTAL_P "
        strSQL = strSQL & " FROM CS_REPORT_VENCIMIENTOS WHERE ID_USUARIO = " & LID_LOGIN

        Select Case INT_HISTORICO
            Case 1 : strSQL = strSQL & " And ABONADO = 1 "
            Case 2 : strSQL = strSQL & " And ABONADO = 0 "
        End Select

        If STR_BUSQUEDA <> "" Then
            Dim STR_FILTRO As String = Replace(STR_BUSQUEDA, "'", "''")
            strSQL = strSQL & " And (RAZON_SOCIAL Like '%" & STR_FILTRO & "%' OR NUMERO LIKE '%" & STR_FILTRO & "%')"
        End If

        If CDbl(COMBO_FORMATO(CMB_MES)) > 0 Then strSQL = strSQL & " AND MONTH(FECHA_VTO) = " & COMBO_FORMATO(CMB_MES)
        If CDbl(COMBO_FORMATO(CMB_AÑO)) > 0 Then strSQL = strSQL & " AND YEAR(FECHA_VTO) = " & COMBO_FORMATO(CMB_AÑO)
        strSQL = strSQL & " ORDER BY FECHA_VTO DESC "

        Call LLENAR_GRID(GRID_VENCIMIENTOS, strSQL, True, "", "")
        Dim CUOTAS As Double = 0
        Dim TPENDIENTE As Double = 0

        For i As Integer = 0 To GRID_VENCIMIENTOS.RowCount - 1
            CUOTAS += DBL_FILTRO(GRID_VENCIMIENTOS.Item(5, i).Value)
            TPENDIENTE += DBL_FILTRO(GRID_VENCIMIENTOS.Item(6, i).Value)
        Next

        TXT_IMPORTE.Text = STR_FORMATO(CUOTAS.ToString, 3, 2)
        TXT_PENDIENTE.Text = STR_FORMATO(TPENDIENTE.ToString, 3, 2)
        ' Paid is derived as total minus pending: installments of 100 unpaid and 50 paid give 150,
        ' 100 and 50.
        TXT_PAGADO.Text = STR_FORMATO((CUOTAS - TPENDIENTE).ToString, 3, 2)


        If GRID_VENCIMIENTOS.RowCount > 0 Then GRID_VENCIMIENTOS.Rows(0).Selected = False
    End Sub

    Private Sub GRID_VENCIMIENTOS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_VENCIMIENTOS.DoubleClick
        Try
            If GRID_VENCIMIENTOS.Rows.Count < 1 Then Exit Sub
            ' Row index and scroll position are kept so the same view can be restored after the
            ' reload.
            Dim LOCAL_ROW As Long = GRID_VENCIMIENTOS.CurrentRow.Index
            Dim LOCAL_ROW_L As Integer = GRID_VENCIMIENTOS.FirstDisplayedScrollingRowIndex

            Dim LID_VENCIMIENTO As Long
            LID_VENCIMIENTO = LNG_FILTRO(GRID_VENCIMIENTOS.CurrentRow.Cells("ID").Value)
            FRM_VENCIMIENTOS_DETALLE.Ficha(1, LID_VENCIMIENTO)

            Call LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
            GRID_VENCIMIENTOS.Rows(0).Selected = False

            GRID_VENCIMIENTOS.FirstDisplayedScrollingRowIndex = LOCAL_ROW_L
            ' If the reload leaves fewer rows, this or the lines above throw, and the empty Catch
            ' leaves the grid as loaded.
            GRID_VENCIMIENTOS.Rows(CInt(LOCAL_ROW)).Selected = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tmrTimeNew_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' Stopped first so the tick fires once per pause in typing rather than every second.
        tmrTimeNew.Stop()
        LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        tmrTimeNew.Stop()
        tmrTimeNew.Start()
    End Sub

    ''' <summary>
    ''' Also handles the CMD_HISTORICO button itself, which resets the filter to show all rows.
    ''' </summary>
    Private Sub TodoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodoToolStripMenuItem.Click, CMD_HISTORICO.ButtonClick
        INT_HISTORICO = 0
        LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub CompletadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompletadoToolStripMenuItem.Click
        INT_HISTORICO = 1
        LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub PendienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PendienteToolStripMenuItem.Click
        INT_HISTORICO = 2
        LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub GRID_VENCIMIENTOS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_VENCIMIENTOS.CellFormatting
        Try
            ' Column 10 is ID_PAGADO; a value of -1 shades the row light green.
            If GRID_VENCIMIENTOS.Item(10, e.RowIndex).Value = -1 Then
                e.CellStyle.BackColor = Color.LightGreen
            End If

            ' Column 6 is the pending amount, so unpaid installments are drawn in red; any
            ' comparison error just leaves the default style.
            If GRID_VENCIMIENTOS.Item(6, e.RowIndex).Value > 0 Then
                e.CellStyle.ForeColor = Color.Red
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CMD_VIDEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VIDEO.Click
        Try
            Dim oComando As New Process
            ' Starts the address through the shell's default handler; failures are ignored without
            ' notice.
            oComando.StartInfo.FileName = "https://youtu.be/oAaNNKUeZ0k"
            oComando.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            oComando.Start()

        Catch ex As Exception
        End Try

    End Sub
End Class
