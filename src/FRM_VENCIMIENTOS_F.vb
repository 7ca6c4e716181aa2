''' <summary>
''' Lists the logged-in user's due-date records in a grid, filtered by month, year and a search
''' text, and shows totals of amount, pending and paid below it. Load fills the month and year
''' combos, picks the current month and year, and loads the grid once; only then does BOOL_CARGADO
''' turn on, which lets combo changes reload the grid. Typing in the search box restarts a
''' one-second timer, and the grid reloads when it fires. Double-clicking a row or pressing new
''' opens the detail form, then reloads the grid. A separate command renumbers the ASIENTO field of
''' records in a date range through the web service.
''' </summary>
Public Class FRM_VENCIMIENTOS_F
    Dim LID_LOCAL As Long
    ''' <summary>
    ''' Clears the first row's selection on every repaint, so no row looks selected after a reload.
    ''' </summary>
    Private Sub FRM_VENCIMIENTOS_F_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If GRID_VENCIMIENTOS.RowCount > 0 Then
            GRID_VENCIMIENTOS.Rows(0).Selected = False
        End If
    End Sub

    Private Sub FRM_VENCIMIENTOS_F_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing closes the form; the Disposed handler then stops and releases the search
        ' timer.
        Me.Dispose()
    End Sub

    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        Try
            ' Ficha is called with 2 and ID 0 here, while the double-click passes 1 and the row's
            ' ID; the grid reloads after it returns so any new record shows.
            FRM_VENCIMIENTOS_DETALLE.Ficha(2, 0)

            LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub CMB_MES_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_MES.SelectedValueChanged, CMB_AÑO.SelectedValueChanged
        ' Combo events fire while Load fills the combos and sets their defaults; this guard skips
        ' those reloads until Load has finished.
        If BOOL_CARGADO = False Then Exit Sub
        LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If BOOL_CARGADO = False Then Exit Sub
        CMB_MES.SelectedValue = 0
        CMB_AÑO.SelectedValue = 0

    End Sub


    Private Sub FRM_VENCIMIENTOS_F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        ' Without the access right the form disposes itself before any query runs; read-only users
        ' can browse but the new button is disabled.
        If BLN_SEG(INT_BLNSEG.FACPROVEEDOR) = False Then MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.") : Me.Dispose() : Exit Sub
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then CMD_NUEVO.Enabled = False
        Dim STR_COMANDO As String

        Try
            STR_COMANDO = ""
            STR_COMANDO = "SELECT 0 AS ID, 'TODOS' AS MES FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN & " UNION SELECT * FROM TBL_AUX_MESES"
            LLENAR_COMBO(CMB_MES, STR_COMANDO, "MES", "ID")

            STR_COMANDO = "SELECT DISTINCT 0 AS ID, 'TODOS' AS AÑO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
            STR_COMANDO = STR_COMANDO & " UNION SELECT DISTINCT YEAR(FECHA), CAST(YEAR(FECHA) AS NVARCHAR) FROM TBL_VENCIMIENTOS_CABECERAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
            ' The current year is added even when the user has no records in it, so the default
            ' selected below always exists in the list.
            STR_COMANDO = STR_COMANDO & " UNION SELECT YEAR(CURRENT_TIMESTAMP), CAST(YEAR(CURRENT_TIMESTAMP) AS NVARCHAR) FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
            LLENAR_COMBO(CMB_AÑO, STR_COMANDO, "AÑO", "ID")

            CMB_MES.SelectedValue = Today.Month
            CMB_AÑO.SelectedValue = Today.Year

            ' Called directly because BOOL_CARGADO is still False, so the two assignments above
            ' did not reload the grid.
            LLENAR_GRID_VENCIMIENTOS()
            TXT_BUSCAR.Focus()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        tmrTimeNew.Interval = 1000
        ' The Tick handler is attached in code, not through Handles, so it is wired once here
        ' after the interval is set.
        AddHandler tmrTimeNew.Tick, AddressOf tmrTimeNew_Tick
        BOOL_CARGADO = True
    End Sub

    Private Sub LLENAR_GRID_VENCIMIENTOS(Optional ByVal STR_BUSQUEDA As String = "")
        Dim STR_COMANDO As String = ""
        STR_COMANDO = "SELECT ID, ASIENTO AS A, ID_USUARIO, NUMERO, FECHA, RAZON_SOCIAL, TOTAL, NCUOTAS, PENDIENTE, ID_PAGADO "
        STR_COMANDO = STR_COMANDO & " FROM CS_REPORT_VENCIMIENTOS_RESUMEN WHERE ID_USUARIO = " & LID_LOGIN
        ' Single quotes in the search text are doubled before it goes into the LIKE patterns; the
        ' text is matched anywhere inside RAZON_SOCIAL or NUMERO.
        If STR_BUSQUEDA <> "" Then STR_COMANDO = STR_COMANDO & " AND (RAZON_SOCIAL LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%' OR NUMERO LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%')"
        If COMBO_FORMATO(CMB_MES) > 0 Then STR_COMANDO = STR_COMANDO & " AND MONTH(FECHA) = " & COMBO_FORMATO(CMB_MES)
        If COMBO_FORMATO(CMB_AÑO) > 0 Then STR_COMANDO = STR_COMANDO & " AND YEAR(FECHA) = " & COMBO_FORMATO(CMB_AÑO)
        STR_COMANDO = STR_COMANDO & " ORDER BY FECHA "
        LLENAR_GRID(GRID_VENCIMIENTOS, STR_COMANDO, True, "", "")

        Dim intSumaImporte As Double = 0
        Dim intSumaPendiente As Double = 0

        ' Columns 6 and 8 are TOTAL and PENDIENTE in the SELECT order above, so reordering that
        ' column list breaks these sums.
        For intFila As Integer = 0 To GRID_VENCIMIENTOS.RowCount - 1
            intSumaImporte += DBL_FILTRO(GRID_VENCIMIENTOS.Item(6, intFila).Value)
            intSumaPendiente += DBL_FILTRO(GRID_VENCIMIENTOS.Item(8, intFila).Value)
        Next

        TXT_IMPORTE.Text = STR_FORMATO(intSumaImporte.ToString, 3, 2)
        TXT_PENDIENTE.Text = STR_FORMATO(intSumaPendiente.ToString, 3, 2)
        ' Paid is derived rather than queried: with a total of 500 and a pending sum of 200 it
        ' shows 300.
        TXT_PAGADO.Text = STR_FORMATO((intSumaImporte - intSumaPendiente).ToString, 3, 2)

        If GRID_VENCIMIENTOS.RowCount > 0 Then
            GRID_VENCIMIENTOS.Rows(0).Selected = False
        End If

    End Sub

    Private Sub GRID_VENCIMIENTOS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_VENCIMIENTOS.DoubleClick
        Try
            If GRID_VENCIMIENTOS.Rows.Count < 1 Then Exit Sub
            ' Row index and scroll offset are saved before the reload, which rebuilds the rows, so
            ' the user returns to the same place.
            Dim LNG_ROW, LNG_SCROLL As Long
            LNG_ROW = GRID_VENCIMIENTOS.CurrentRow.Index
            LNG_SCROLL = GRID_VENCIMIENTOS.FirstDisplayedScrollingRowIndex
            Dim LID_VENCIMIENTO As Long = LNG_FILTRO(GRID_VENCIMIENTOS.CurrentRow.Cells("ID").Value)
            FRM_VENCIMIENTOS_DETALLE.Ficha(1, LID_VENCIMIENTO)
            LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()

            GRID_VENCIMIENTOS.Rows(0).Selected = False
            GRID_VENCIMIENTOS.FirstDisplayedScrollingRowIndex = LNG_SCROLL
            ' Any exception here, such as the saved index not matching the new row count, is
            ' swallowed by the empty Catch.
            GRID_VENCIMIENTOS.Rows(LNG_ROW).Selected = True

        Catch ex As Exception

        End Try
    End Sub
    Dim tmrTimeNew As New Timer

    Private Sub FRM_VENCIMIENTOS_F_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub
    Dim BOOL_CARGADO As Boolean = False
    ''' <summary>
    ''' Stopping first makes the timer one-shot, so each pause in typing causes a single reload.
    ''' </summary>
    Private Sub tmrTimeNew_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        tmrTimeNew.Stop()
        LLENAR_GRID_VENCIMIENTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Restarting on every keystroke means the reload runs only after a full second without
        ' typing.
        tmrTimeNew.Stop()
        tmrTimeNew.Start()
    End Sub

    Private Sub GRID_VENCIMIENTOS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_VENCIMIENTOS.CellFormatting
        Try
            ' Column 9 is ID_PAGADO and column 8 is PENDIENTE; the styling applies to every cell
            ' of the row, and values that can't be compared are ignored.
            If GRID_VENCIMIENTOS.Item(9, e.RowIndex).Value = -1 Then
                e.CellStyle.BackColor = Color.LightGreen
            End If
            If GRID_VENCIMIENTOS.Item(8, e.RowIndex).Value > 0 Then
                e.CellStyle.ForeColor = Color.Red
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CMD_REENUMERAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_REENUMERAR.Click
        Dim STR_COMANDO As String = ""

        Dim DATE_DESDE As Date
        Dim DATE_HASTA As Date

        Dim LNG_ASIENTO As Long = 0

        Try

            Dim STR_FECHA As String = InputBox("INTRODUZCA LA FECHA DE INICIO EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2010", "", "")
            ' The entered text is converted to a Date here; text that can't be converted throws
            ' and lands in the Catch below with the date error message.
            DATE_DESDE = FormatDateTime(STR_FECHA, 2)
            If Not IsDate(DATE_DESDE) Then
                MsgBox("INTRODUZCA UNA FECHA DE INICIO VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim STR_FECHA2 As String = InputBox("INTRODUZCA LA FECHA DE FIN EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2011", "", "")
            DATE_HASTA = FormatDateTime(STR_FECHA2, 2)
            If Not IsDate(DATE_HASTA) Then
                MsgBox("INTRODUZCA UNA FECHA DE FIN VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim STR_NASIENTO As String = InputBox("INTRODUZCA EL NUMERO DESDE EL QUE QUIERA HACER LA REENUMERACION DE LOS ASIENTOS", "", "")
            LNG_ASIENTO = LNG_FILTRO(STR_NASIENTO)

            ' LNG_FILTRO yields 0 for non-numeric input, so 0 also rejects an explicit starting
            ' number of zero.
            If LNG_ASIENTO = 0 Then
                MsgBox("EL NUMERO DE FACTURA DEBE SER DE TIPO NUMERICO")
                Exit Sub
            End If

            If STR_NASIENTO.Length > 8 Then
                MsgBox("EL NUMERO DE FACTURA NO DEBE SER SUPERIOR A 8 CARACTERES")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("ERROR AL TRATAR LA FECHA PARA LA VALIDACIÓN.", MsgBoxStyle.Information, "FECHA INVÁLIDA")
            Exit Sub
        End Try


        STR_COMANDO = " SELECT ID FROM TBL_VENCIMIENTOS_CABECERAS "
        STR_COMANDO = STR_COMANDO & " WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_COMANDO = STR_COMANDO & " AND FECHA >= " & SQL_FORMATO(DATE_DESDE.ToShortDateString, 1, 2)
        STR_COMANDO = STR_COMANDO & " AND FECHA <=  " & SQL_FORMATO(DATE_HASTA.ToShortDateString, 1, 2)
        ' Ordering by FECHA then HORA fixes the sequence in which numbers are handed out.
        STR_COMANDO = STR_COMANDO & " ORDER BY FECHA, HORA"

        Dim DT_DATATABLE As DataTable

        Dim DR_DATOS As DataTableReader

        Dim LID_FACTURA As Long
        Dim OBJ_WS As SoldaVioWs.Services = Nothing
        Try
            OBJ_WS = New SoldaVioWs.Services
            OBJ_WS.Url = STR_SERVIDOR & "/Services.asmx"

            DT_DATATABLE = OBJ_WS.DB_DATATABLE(STR_COMANDO, STR_TOKEN, STR_BD)
            DR_DATOS = DT_DATATABLE.CreateDataReader

            While DR_DATOS.Read
                LID_FACTURA = LNG_FILTRO(DR_DATOS.Item("ID").ToString)
                ' Each record gets the current number, which then increases by one: starting at
                ' 100 with three records gives 100, 101 and 102.
                STR_COMANDO = " UPDATE A SET A.ASIENTO = " & LNG_ASIENTO.ToString
                STR_COMANDO = STR_COMANDO & " FROM TBL_VENCIMIENTOS_CABECERAS A"
                STR_COMANDO = STR_COMANDO & " WHERE A.ID_USUARIO = " & LID_LOGIN & " AND A.ID = " & LID_FACTURA
                If SQL_QUERY(STR_COMANDO, "", "") Then
                    LNG_ASIENTO = LNG_ASIENTO + 1
                Else
                    MsgBox("ERROR REENUMERANDO LOS ASIENTOS")
                    ' Leaving on the first failed update keeps the numbers already written to
                    ' earlier records.
                    Exit Sub
                End If
            End While

            OBJ_WS.Dispose()
            OBJ_WS = Nothing

        Catch ex As Exception
            MsgBox("ERROR REENUMERANDO LOS ASIENTOS")
            Exit Sub
        Finally
            ' Runs on every exit from the Try, including the early Exit Sub inside the loop; after
            ' a normal finish OBJ_WS is already Nothing, so it is not disposed twice.
            If OBJ_WS IsNot Nothing Then OBJ_WS.Dispose()
        End Try

        ' Reloads with an empty search string, so the grid ignores any text still in the search
        ' box until the next keystroke.
        LLENAR_GRID_VENCIMIENTOS()
    End Sub

    Private Sub CMD_VIDEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VIDEO.Click
        Try
            ' Opening the address as a process hands it to the system's default handler; a failure
            ' to launch is silently ignored.
            Dim PROC_VIDEO As New Process
            PROC_VIDEO.StartInfo.FileName = "https://videos.example/ayuda-vencimientos"
            PROC_VIDEO.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            PROC_VIDEO.Start()
        Catch ex As Exception

        End Try
    End Sub
End Class
