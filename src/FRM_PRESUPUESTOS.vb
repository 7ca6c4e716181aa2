''' <summary>
''' Lists the logged-in user's non-deleted quotes in a grid, filtered either by month and year
''' combos or by search text, and shows the sum of the filtered totals and of the selected rows.
''' Load fills and positions the combos before setting BLN_COMBOS, and only then loads the grid, so
''' the combo and selection handlers stay inert during setup. Typing in the search box restarts a
''' one-second timer whose tick reloads the grid. Creating or double-clicking a quote calls
''' FRM_PRESUPUESTOS_DETALLE.Ficha, then reloads the grid with the current search text.
''' </summary>
Public Class FRM_PRESUPUESTOS

    Private LID_LOCAL As Long
    ''' <summary>
    ''' Stays False until Load has filled and positioned both combos. While it is False, the combo
    ''' and grid selection handlers return at once.
    ''' </summary>
    Private BLN_COMBOS As Boolean = False
    ''' <summary>
    ''' Debounce timer: each keystroke restarts it, and its tick runs a single reload.
    ''' </summary>
    Private tmrTimeNew As New Timer

    Private Sub FRM_PRESUPUESTOS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any border that reappears during a resize is removed again, so the form always stays
        ' borderless.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing raises Disposed, which stops and releases the timer.
        Me.Dispose()
    End Sub

    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        Try
            ' Called here with 2 and a zero id, and on double-click with 1 and the row's ID. The
            ' grid is reloaded once the call returns.
            FRM_PRESUPUESTOS_DETALLE.Ficha(2, 0)
            Call LLENAR_GRID_PRESUPUESTOS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub FRM_PRESUPUESTOS_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub

    Private Sub FRM_PRESUPUESTOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)

        ' The access check runs before any query. Without access, the form disposes itself and
        ' Load stops, so the timer is never configured.
        If BLN_SEG(INT_BLNSEG.PRESUPUESTOS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.", MsgBoxStyle.OkOnly)
            Me.Dispose()
            Exit Sub
        End If

        ' Read-only mode disables only the New button. Double-click still opens existing quotes.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then CMD_NUEVO.Enabled = False

        Try
            Dim STR_CONSULTA As String = ""

            STR_CONSULTA = "SELECT 0 AS ID, 'TODOS' AS MES FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN & " UNION SELECT * FROM TBL_AUX_MESES"
            Call LLENAR_COMBO(CMB_MES, STR_CONSULTA, "MES", "ID")

            STR_CONSULTA = "SELECT DISTINCT 0 AS ID, 'TODOS' AS AÑO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
            STR_CONSULTA += " UNION SELECT DISTINCT YEAR(FECHA), CAST(YEAR(FECHA) AS NVARCHAR) FROM TBL_PRESUPUESTOS_CABECERAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
            STR_CONSULTA += " UNION SELECT YEAR(CURRENT_TIMESTAMP), CAST(YEAR(CURRENT_TIMESTAMP) AS NVARCHAR) FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
            Call LLENAR_COMBO(CMB_AÑO, STR_CONSULTA, "AÑO", "ID")

            ' Preselects the current month and year, so the first listing shows only this month's
            ' quotes.
            CMB_MES.SelectedValue = Today.Month
            CMB_AÑO.SelectedValue = Today.Year

            ' Set only after both combos are positioned, so the setup above triggers no reloads
            ' and the next line loads the grid exactly once.
            BLN_COMBOS = True
            Call LLENAR_GRID_PRESUPUESTOS()
            TXT_BUSCAR.Focus()

        Catch ex As Exception

            MsgBox(Err.Description, MsgBoxStyle.OkOnly)

        End Try

        ' The handler is attached once per form instance, at the end of Load.
        tmrTimeNew.Interval = 1000
        AddHandler tmrTimeNew.Tick, AddressOf Me.tmrTimeNew_Tick

    End Sub

    Private Sub LLENAR_GRID_PRESUPUESTOS(Optional ByVal STR_BUSQUEDA As String = "")

        Dim STR_CONSULTA As String = ""

        ' Column order matters: index 7 (TOTAL) feeds the selection sum and index 8 (ID_F) drives
        ' row colouring. Subquery D keeps the highest non-deleted invoice ID per quote, so ID_F is
        ' filled only for invoiced quotes.
        STR_CONSULTA = "SELECT A.ID, A.NUMERO, A.FECHA, A.FECHA_VTO, B.NOM AS NOMBRE, C.BASE_IMP, C.IVA, C.TOTAL, D.ID AS ID_F "
        STR_CONSULTA += " FROM TBL_PRESUPUESTOS_CABECERAS A "
        STR_CONSULTA += " LEFT JOIN CS_CLIENTES B ON A.CLIENTE = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
        STR_CONSULTA += " LEFT JOIN TBL_PRESUPUESTOS_TOTALES C ON A.ID = C.ID_PRESUPUESTO AND A.ID_USUARIO = C.ID_USUARIO "
        STR_CONSULTA += " LEFT JOIN (SELECT MAX(ID) AS ID , ID_USUARIO, ID_PRESUPUESTO FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 GROUP BY ID_USUARIO, ID_PRESUPUESTO) AS D "
        STR_CONSULTA += " ON A.ID = D.ID_PRESUPUESTO AND A.ID_USUARIO = D.ID_USUARIO "
        STR_CONSULTA += " WHERE A.ELIMINADO = 0 AND A.ID_USUARIO = " & LID_LOGIN

        ' Non-empty search text replaces the month and year filter entirely and searches all
        ' dates. Apostrophes are doubled to stay inside the SQL literal.
        If STR_BUSQUEDA <> "" Then
            STR_CONSULTA += " AND (B.NOMBRE LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%' OR A.NUMERO LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%')"
        Else

            If CDbl(COMBO_FORMATO(CMB_MES)) > 0 Then
                STR_CONSULTA += " AND MONTH(A.FECHA) = " & COMBO_FORMATO(CMB_MES)
            End If

            If CDbl(COMBO_FORMATO(CMB_AÑO)) > 0 Then
                STR_CONSULTA += " AND YEAR(A.FECHA) = " & COMBO_FORMATO(CMB_AÑO)
            End If

        End If

        STR_CONSULTA += " ORDER BY A.FECHA DESC, A.NUMERO DESC"

        Call LLENAR_GRID(GRID_PRESUPUESTOS, STR_CONSULTA, True, "", "")
        ' Clears the initial selection so the selected-rows total does not start from an arbitrary
        ' row.
        If GRID_PRESUPUESTOS.RowCount > 0 Then
            GRID_PRESUPUESTOS.Rows(0).Selected = False
        End If

        'IMPORTES TOTALES x FILTRO
        STR_CONSULTA = "SELECT SUM(C.TOTAL) "
        ' Repeats the grid query's joins and filters without the invoice join, so the sum covers
        ' exactly the listed rows. Both queries must be changed together.
        STR_CONSULTA += " FROM TBL_PRESUPUESTOS_CABECERAS A "
        STR_CONSULTA += " LEFT JOIN CS_CLIENTES B ON A.CLIENTE = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
        STR_CONSULTA += " LEFT JOIN TBL_PRESUPUESTOS_TOTALES C ON A.ID = C.ID_PRESUPUESTO AND A.ID_USUARIO = C.ID_USUARIO "
        STR_CONSULTA += " WHERE A.ELIMINADO = 0 AND A.ID_USUARIO = " & LID_LOGIN

        If STR_BUSQUEDA <> "" Then
            STR_CONSULTA += " AND (B.NOMBRE LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%' OR A.NUMERO LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%')"
        Else

            If CDbl(COMBO_FORMATO(CMB_MES)) > 0 Then
                STR_CONSULTA += " AND MONTH(A.FECHA) = " & COMBO_FORMATO(CMB_MES)
            End If

            If CDbl(COMBO_FORMATO(CMB_AÑO)) > 0 Then
                STR_CONSULTA += " AND YEAR(A.FECHA) = " & COMBO_FORMATO(CMB_AÑO)
            End If

        End If

        Dim DBL_SUMATORIO As Double = DBL_SCALAR(STR_CONSULTA)
        TXT_IMPORTE.Text = STR_FORMATO(DBL_SUMATORIO.ToString, 3, 2)

    End Sub

    Private Sub GRID_PRESUPUESTOS_DoubleClick(sender As Object, e As EventArgs) Handles GRID_PRESUPUESTOS.DoubleClick

        Try
            ' The reload resets the current row and scroll position, so both are saved here and
            ' restored afterwards. Any exception, such as a saved index beyond the reloaded rows,
            ' is caught and ignored.
            If GRID_PRESUPUESTOS.Rows.Count >= 1 Then
                Dim LNG_INDICE As Long = GRID_PRESUPUESTOS.CurrentRow.Index
                Dim LNG_FILAS_OCULTAS As Integer = GRID_PRESUPUESTOS.FirstDisplayedScrollingRowIndex

                FRM_PRESUPUESTOS_DETALLE.Ficha(1, CLng(GRID_PRESUPUESTOS.CurrentRow.Cells("ID").Value))
                Call LLENAR_GRID_PRESUPUESTOS(TXT_BUSCAR.Text)

                TXT_BUSCAR.Focus()
                GRID_PRESUPUESTOS.Rows(0).Selected = False
                GRID_PRESUPUESTOS.FirstDisplayedScrollingRowIndex = LNG_FILAS_OCULTAS
                GRID_PRESUPUESTOS.Rows(CInt(LNG_INDICE)).Selected = True
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub tmrTimeNew_Tick(sender As Object, e As EventArgs)
        ' Stopping first makes each pause in typing produce one reload, not one per second.
        tmrTimeNew.Stop()
        Call LLENAR_GRID_PRESUPUESTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(sender As Object, e As EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Restarts the countdown. For example, three keystrokes 300 ms apart give one reload 1000
        ' ms after the third.
        tmrTimeNew.Stop()
        tmrTimeNew.Start()
    End Sub

    ''' <summary>
    ''' Shared by both combos. The search text is still passed, so while it is non-empty, changing a
    ''' combo reruns the same undated search.
    ''' </summary>
    Private Sub CMB_MES_SelectedValueChanged(sender As Object, e As EventArgs) Handles CMB_MES.SelectedValueChanged, CMB_AÑO.SelectedValueChanged
        If BLN_COMBOS = False Then Exit Sub
        Call LLENAR_GRID_PRESUPUESTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub GRID_PRESUPUESTOS_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles GRID_PRESUPUESTOS.CellFormatting
        Try
            ' Column 8 is ID_F. A positive invoice ID colours the row light green, and any
            ' formatting error is ignored.
            If LNG_FILTRO(CStr(GRID_PRESUPUESTOS(8, e.RowIndex).Value)) > 0 Then
                e.CellStyle.BackColor = Color.LightGreen
            Else
                e.CellStyle.BackColor = Color.White
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GRID_PRESUPUESTOS_SelectionChanged(sender As Object, e As EventArgs) Handles GRID_PRESUPUESTOS.SelectionChanged

        If BLN_COMBOS = False Then Exit Sub

        Dim DBL_SUMATORIO As Double = 0

        ' Adds column 7 (TOTAL) over the selected rows. For example, rows of 100 and 50.25 give
        ' 150.25 before formatting.
        For i As Integer = 0 To GRID_PRESUPUESTOS.RowCount - 1
            If GRID_PRESUPUESTOS.Rows(i).Selected Then
                DBL_SUMATORIO += DBL_FILTRO(CStr(GRID_PRESUPUESTOS(7, i).Value))
            End If
        Next

        TXT_SELECCIONADO.Text = STR_FORMATO(DBL_SUMATORIO.ToString, 3, 2)

    End Sub

    Private Sub CMD_VIDEO_Click(sender As Object, e As EventArgs) Handles CMD_VIDEO.Click
        Try
            ' Opens the help address by passing it as the process file name. Any failure is
            ' ignored.
            Dim RUNP As New System.Diagnostics.Process
            RUNP.StartInfo.FileName = "https://videos.example/ayuda-presupuestos"
            RUNP.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            RUNP.Start()
        Catch ex As Exception

        End Try
    End Sub
End Class
