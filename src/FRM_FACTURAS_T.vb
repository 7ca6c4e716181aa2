''' <summary>
''' Lists the logged-in user's type-2 documents (tickets), filtered by month, year or search text,
''' and shows the sum of their totals. It can also turn selected tickets into type-1 invoices,
''' renumber tickets within a date range, and flag rows as deleted. LLENAR_GRID_FACTURAS is the
''' single query builder that every action calls when it finishes. Other handlers read grid columns
''' by position: 8 holds the total and 9 the linked invoice ID. BOOL_CARGADO keeps the combo and
''' selection handlers idle until Load has finished. tmrTimeNew delays reloads while the user is
''' typing, and LID_LOCAL carries the new header ID through the steps of GUARDAR_FACTURA.
''' </summary>
Public Class FRM_FACTURAS_T
    Private LID_LOCAL As Long
    Private LID_TIPO As Long = 2
    Private BOOL_CARGADO As Boolean = False
    Private tmrTimeNew As New Timer

    Private Sub FRM_FACTURAS_T_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The timer is stopped before disposal so that no pending tick can reload a grid that is
        ' being torn down.
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub

    Private Sub FRM_FACTURAS_T_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any attempt to show a border is undone on every resize, so the form stays borderless.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        Try
            ' Ficha with mode 2 and ID 0 is the entry point for a new record; once it returns, the
            ' grid is reloaded with the current search so the new row appears.
            FRM_FACTURAS_DETALLE.Ficha(2, 0)
            LLENAR_GRID_FACTURAS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    Private Sub FRM_FACTURAS_T_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)
        ' Without ticket permission the form disposes itself and Load ends before the timer tick
        ' handler is attached.
        If Not BLN_SEG(INT_BLNSEG.TICKETS) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' Read-only users lose every button that writes data: renumber, delete, new and convert.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_REENUMERAR.Enabled = False
            CMD_ELIMINAR.Enabled = False
            CMD_NUEVO.Enabled = False
            CMD_FACTURAS.Enabled = False
        End If
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then CMD_ELIMINAR.Enabled = False

        ' Users limited to today also get a query restricted to today's date in
        ' LLENAR_GRID_FACTURAS.
        If BLN_SEG(INT_BLNSEG.VERSOLOHOY) Then GroupBox1.Enabled = False
        Dim STR_QUERY As String = ""
        STR_QUERY = "SELECT 0 AS ID, 'TODOS' AS MES FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN & " UNION SELECT * FROM TBL_AUX_MESES"
        LLENAR_COMBO(CMB_MES, STR_QUERY, "MES", "ID")
        STR_QUERY = "SELECT DISTINCT 0 AS ID, 'TODOS' AS AÑO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        STR_QUERY &= " UNION SELECT DISTINCT YEAR(FECHA), CAST(YEAR(FECHA) AS NVARCHAR) FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_QUERY &= " UNION SELECT YEAR(CURRENT_TIMESTAMP), CAST(YEAR(CURRENT_TIMESTAMP) AS NVARCHAR) FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        LLENAR_COMBO(CMB_AÑO, STR_QUERY, "AÑO", "ID")
        ' BOOL_CARGADO is still False here, so these assignments do not trigger a reload; the
        ' explicit call below does it once.
        CMB_MES.SelectedValue = Today.Month
        CMB_AÑO.SelectedValue = Today.Year
        LLENAR_GRID_FACTURAS()
        TXT_BUSCAR.Focus()

        BOOL_CARGADO = True
        ' The handler is attached once, at the end of Load, which makes each tick a
        ' one-second-delayed reload.
        tmrTimeNew.Interval = 1000
        AddHandler tmrTimeNew.Tick, AddressOf tmrTimeNew_Tick
    End Sub

    ''' <summary>
    ''' The column order of the SELECT matters: other handlers read TOTAL at index 8 and ID_FACTURA
    ''' at index 9.
    ''' </summary>
    Private Sub LLENAR_GRID_FACTURAS(Optional ByVal STR_BUSQUEDA As String = "")
        Dim STR_QUERY As String = ""
        ' Diacritics are stripped before the text is put into the query.
        STR_BUSQUEDA = MOD_OPERACIONES.RemoveDiacritics(STR_BUSQUEDA)

        STR_QUERY = "SELECT A.ID, A.FECHA, RTRIM(LTRIM(B.LETRA)) + RTRIM(LTRIM(A.NUMERO)) AS CODIGO, A.NOMBRE, A.OBSERVACIONES, UPPER(A.FPAGO) AS FORMA_PAGO, "
        STR_QUERY &= " A.BASE_IMP, A.IVA, A.TOTAL, ISNULL(C.ID,0) AS ID_FACTURA "
        STR_QUERY &= " FROM CS_REPORT_FACTURAS_RESUMEN A "
        STR_QUERY &= " LEFT JOIN TBL_AUX_TIPO_DOCUMENTO B ON A.TIPO = B.ID "
        ' C keeps the highest non-deleted type-1 ID for each ticket. ISNULL yields 0 for tickets
        ' that were never converted, and a nonzero value marks a ticket as already invoiced.
        STR_QUERY &= " LEFT JOIN (SELECT MAX(ID) AS ID, ID_TICKET FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND TIPO = 1 GROUP BY ID_TICKET) C ON A.ID = C.ID_TICKET "
        STR_QUERY &= " WHERE A.TIPO = 2 AND ID_USUARIO = " & LID_LOGIN
        If BLN_SEG(INT_BLNSEG.VERSOLOHOY) Then STR_QUERY &= " AND A.FECHA = " & SQL_FORMATO(Today.ToShortDateString, 1, 2)

        If STR_BUSQUEDA <> "" Then
            ' A two-digit number is read as a day of the month. For example, "05" with month 3 and
            ' year 2024 gives MONTH = 3, YEAR = 2024 and DAY = 05. A single digit such as "5"
            ' falls through to the text search.
            If STR_BUSQUEDA.Length = 2 And IsNumeric(STR_BUSQUEDA) Then
                If COMBO_FORMATO(CMB_MES) > 0 Then STR_QUERY &= " AND MONTH(A.FECHA) = " & COMBO_FORMATO(CMB_MES)
                If COMBO_FORMATO(CMB_AÑO) > 0 Then STR_QUERY &= " AND YEAR(A.FECHA) = " & COMBO_FORMATO(CMB_AÑO)
                STR_QUERY &= " AND DAY(A.FECHA) = " & STR_BUSQUEDA
            Else
                ' Doubling apostrophes keeps a name like O'Neil from ending the SQL literal.
                ' NUMERO only matches as a suffix (no trailing %), so "12" finds numbers ending in
                ' 12.
                Dim STR_LIKE As String = STR_BUSQUEDA.Replace("'", "''")
                STR_QUERY &= " And (A.NOMBRE Like '%" & STR_LIKE & "%' OR "
                STR_QUERY &= " A.NUMERO LIKE '%" & STR_LIKE & "' OR A.OBSERVACIONES LIKE '%" & STR_LIKE & "%')"
            End If
        Else

            If COMBO_FORMATO(CMB_MES) > 0 Then STR_QUERY &= " AND MONTH(A.FECHA) = " & COMBO_FORMATO(CMB_MES)
            If COMBO_FORMATO(CMB_AÑO) > 0 Then STR_QUERY &= " AND YEAR(A.FECHA) = " & COMBO_FORMATO(CMB_AÑO)

        End If

        STR_QUERY &= " ORDER BY A.FECHA DESC, A.HORA DESC, A.NUMERO DESC"

        MOD_ACCESO_DATOS.LLENAR_GRID(GRID_FACTURAS, STR_QUERY, True, "", "")

        ' Column 8 is summed over all loaded rows. For example, totals 10.50 and -2.00 give 8.50
        ' in TXT_IMPORTE.
        Dim DBL_SUMA As Double = 0

        For i As Integer = 0 To GRID_FACTURAS.RowCount - 1
            DBL_SUMA += DBL_FILTRO(GRID_FACTURAS.Item(8, i).Value)
        Next

        TXT_IMPORTE.Text = STR_FORMATO(DBL_SUMA.ToString, 3, 2)

    End Sub

    Private Sub GRID_FACTURAS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_FACTURAS.CellFormatting
        Try
            ' Negative totals are shown in red, and rows that already have an invoice (column 9 >
            ' 0) get a light green background. Errors, such as a row index outside the grid, are
            ' ignored so painting continues.
            If DBL_FILTRO(GRID_FACTURAS.Item(8, e.RowIndex).Value) < 0 Then
                e.CellStyle.ForeColor = Color.Red
            Else
                e.CellStyle.ForeColor = Color.Black
            End If

            If LNG_FILTRO(GRID_FACTURAS.Item(9, e.RowIndex).Value) > 0 Then
                e.CellStyle.BackColor = Color.LightGreen
            Else
                e.CellStyle.BackColor = Color.White
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both combos and keeps the current search text when reloading.
    ''' </summary>
    Private Sub CMB_MES_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMB_MES.SelectedValueChanged, CMB_AÑO.SelectedValueChanged
        If Not BOOL_CARGADO Then Exit Sub
        LLENAR_GRID_FACTURAS(TXT_BUSCAR.Text)
    End Sub

    Private Sub GRID_FACTURAS_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_FACTURAS.SelectionChanged
        If Not BOOL_CARGADO Then Exit Sub

        ' Only selected rows count toward this sum, which goes to TXT_SELECCIONADO, separate from
        ' the grand total in TXT_IMPORTE.
        Dim DBL_SUMA As Double = 0

        For i As Integer = 0 To GRID_FACTURAS.RowCount - 1

            If GRID_FACTURAS.Rows(i).Selected Then
                DBL_SUMA += DBL_FILTRO(GRID_FACTURAS.Item(8, i).Value)

            End If

        Next

        TXT_SELECCIONADO.Text = STR_FORMATO(DBL_SUMA.ToString, 3, 2)
    End Sub

    Private Sub GRID_FACTURAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_FACTURAS.DoubleClick
        Try
            If GRID_FACTURAS.Rows.Count < 1 Then Exit Sub
            ' The row index and scroll offset are saved before the grid is rebuilt, so the same
            ' position can be restored afterwards. If the reloaded grid has fewer rows, the
            ' exception is caught and the position is simply not restored.
            Dim LNG_INDEX As Long = GRID_FACTURAS.CurrentRow.Index
            Dim LNG_SCROLL As Integer = GRID_FACTURAS.FirstDisplayedScrollingRowIndex

            ' Mode 1 opens the existing record whose ID is taken from the grid's "ID" column.
            FRM_FACTURAS_DETALLE.Ficha(1, CLng(GRID_FACTURAS.CurrentRow.Cells("ID").Value))
            LLENAR_GRID_FACTURAS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
            GRID_FACTURAS.Rows(0).Selected = False
            GRID_FACTURAS.FirstDisplayedScrollingRowIndex = LNG_SCROLL
            GRID_FACTURAS.Rows(LNG_INDEX).Selected = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tmrTimeNew_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Stopping first makes the timer one-shot, so each pause in typing causes exactly one
        ' reload.
        tmrTimeNew.Stop()
        LLENAR_GRID_FACTURAS(TXT_BUSCAR.Text)
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Restarting on every keystroke delays the reload: typing "abc" quickly reloads once, one
        ' second after the "c".
        tmrTimeNew.Stop()
        tmrTimeNew.Start()
    End Sub

    Private Sub CMD_FACTURAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_FACTURAS.Click
        If GRID_FACTURAS.Rows.Count = 0 Then
            MsgBox("SELECCIONE LOS TIQUETS QUE DESEE PASAR A FACTURA")
            Exit Sub
        End If
        ' The array is sized to the number of selected rows. Rows that are already invoiced leave
        ' their slots at 0.
        Dim LNG_NUM As Long = GRID_FACTURAS.SelectedRows.Count
        Dim ROWS_SEL As DataGridViewSelectedRowCollection = GRID_FACTURAS.SelectedRows
        Dim LNG_ID As Long = 0
        Dim AR_DATOS(LNG_NUM - 1) As Long
        Dim int_filas As Integer = 0

        If MsgBox("SE HAN ENCONTRADO " & LNG_NUM & " TICKETS PARA PASAR A FACTURA, ¿ESTA COMPLETAMENTE SEGURO DE CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            For Each dg_row As DataGridViewRow In ROWS_SEL
                LNG_ID = LNG_FILTRO(dg_row.Cells(0).Value)
                ' Only rows with a positive ID and no linked invoice (column 9 = 0) are queued, so
                ' converting the same ticket again is skipped.
                If LNG_ID > 0 AndAlso LNG_FILTRO(dg_row.Cells(9).Value) = 0 Then
                    AR_DATOS(int_filas) = LNG_ID
                    int_filas += 1
                End If

            Next dg_row

            ' The sort puts unused 0 slots first and IDs in ascending order. For example, selected
            ' IDs 40, 12 and 33, with 33 already invoiced, give {40, 12, 0}, which sorts to {0,
            ' 12, 40}. Invoices are then created for 12, then 40.
            Array.Sort(AR_DATOS)

            For Each L As Long In AR_DATOS
                ' Processing stops at the first failure; invoices created earlier in the loop
                ' remain.
                If L > 0 AndAlso Not GUARDAR_FACTURA(L) Then
                    MsgBox("ERROR EN EL PROCESO DE TRASPASO A FACTURAS")
                    Exit Sub
                End If
            Next
            MsgBox("PROCESO FINALIZADO CORRECTAMENTE")
            LLENAR_GRID_FACTURAS(TXT_BUSCAR.Text)
        End If

    End Sub

    ''' <summary>
    ''' Copies one ticket into a new type-1 invoice in three steps: the header, then the totals,
    ''' then the lines. The totals and lines are attached to LID_LOCAL, so they rely on it matching
    ''' the ID the header insert receives. Returns False after showing a message at the first
    ''' failing step.
    ''' </summary>
    Private Function GUARDAR_FACTURA(ByVal LID_TICKET As Long) As Boolean
        Dim STR_QUERY As String = ""
        LID_LOCAL = MOD_ACCESO_DATOS.OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")
        ' The value OBTENER_ID returns for NUMERO among non-deleted invoices is zero-padded to 8
        ' digits. For example, 57 becomes "00000057".
        Dim STR_NUMERO As String = MOD_ACCESO_DATOS.OBTENER_ID("(SELECT * FROM CS_FACTURAS_FACTURA WHERE ELIMINADO = 0) AS A", "NUMERO").ToString.PadLeft(8, "0"c)
        STR_QUERY = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, ID_TICKET, OBSERVACIONES, DEUDA, ELIMINADO)"
        ' The header copy keeps the ticket's user, date, time, client, payment method and notes.
        ' It sets type 1, links back through ID_TICKET, and sets DEUDA and ELIMINADO to 0.
        STR_QUERY &= " SELECT ID_USUARIO," & SQL_FORMATO(STR_NUMERO, 6, 2) & ", FECHA, HORA, CLIENTE, 1, FPAGO, " & LID_TICKET
        STR_QUERY &= ", OBSERVACIONES, 0, 0 FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_TICKET

        ' A failure here has inserted nothing yet, so no undo is needed.
        If Not SQL_QUERY(STR_QUERY, "", "") Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        STR_QUERY = "INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        STR_QUERY &= " SELECT ID_USUARIO, " & LID_LOCAL & ", SUMA, DTO, BASE_IMP, IVA, TOTAL FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & LID_TICKET

        If Not SQL_QUERY(STR_QUERY, "", "") Then
            ' From this step on a header already exists, so DESHACER_FACTURA is given LID_LOCAL
            ' before reporting the error.
            DESHACER_FACTURA(LID_LOCAL)
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        STR_QUERY = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
        STR_QUERY &= " SELECT ID_USUARIO, " & LID_LOCAL & ", ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO FROM TBL_FACTURAS_LINEAS WHERE ID_FACTURA = " & LID_TICKET
        If Not SQL_QUERY(STR_QUERY, "", "") Then
            DESHACER_FACTURA(LID_LOCAL)
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Sub CMD_REENUMERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_REENUMERAR.Click
        Dim STR_SELECT As String = ""

        Dim DATE_DESDE As Date
        Dim DATE_HASTA As Date
        Dim LNG_NUMERO As Long = 0

        Try
            Dim DATE_TEXTO As String = InputBox("INTRODUZCA LA FECHA DE INICIO EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2010")
            ' FormatDateTime throws on text it cannot read as a date; the Catch below turns that
            ' into the "invalid date" message.
            DATE_DESDE = FormatDateTime(DATE_TEXTO, DateFormat.ShortDate)

            If Not IsDate(DATE_DESDE) Then
                MsgBox("INTRODUZCA UNA FECHA DE INICIO VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If

            DATE_TEXTO = InputBox("INTRODUZCA LA FECHA DE FIN EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2011")
            DATE_HASTA = FormatDateTime(DATE_TEXTO, DateFormat.ShortDate)

            If Not IsDate(DATE_HASTA) Then
                MsgBox("INTRODUZCA UNA FECHA DE FIN VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim STR_NUMERO As String = InputBox("INTRODUZCA EL NUMERO DESDE EL QUE QUIERA HACER LA REENUMERACION")
            LNG_NUMERO = LNG_FILTRO(STR_NUMERO)

            ' A starting number that filters to 0 is refused.
            If LNG_NUMERO = 0 Then
                MsgBox("EL NUMERO DE FACTURA DEBE SER DE TIPO NUMERICO")
                Exit Sub
            End If

            ' Numbers are padded to 8 characters when stored, so longer input is refused.
            If STR_NUMERO.Length > 8 Then
                MsgBox("EL NUMERO DE FACTURA NO DEBE SER SUPERIOR A 8 CARACTERES")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox("ERROR AL TRATAR LA FECHA PARA LA VALIDACIÓN.", MsgBoxStyle.Information, "FECHA INVÁLIDA")
            Exit Sub
        End Try

        ' Only non-deleted tickets of this user with dates in the range, both ends included, are
        ' selected. They are ordered by date and time so the new numbers follow chronological
        ' order.
        STR_SELECT = " SELECT ID FROM TBL_FACTURAS_CABECERAS "
        STR_SELECT &= " WHERE ELIMINADO = 0 AND TIPO = 2 AND ID_USUARIO = " & LID_LOGIN
        STR_SELECT &= " AND FECHA >= " & SQL_FORMATO(DATE_DESDE.ToShortDateString, 1, 2)
        STR_SELECT &= " AND FECHA <=  " & SQL_FORMATO(DATE_HASTA.ToShortDateString, 1, 2)
        STR_SELECT &= " ORDER BY FECHA, HORA"
        Try
            ' The selection runs through the web service at STR_SERVIDOR, using the session token
            ' and database name.
            Dim ws As New SoldaVioWs.Services
            ws.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DTB_FACTURAS As DataTable
            DTB_FACTURAS = ws.DB_DATATABLE(STR_SELECT, STR_TOKEN, STR_BD)
            Dim DTR_FACTURAS As DataTableReader
            DTR_FACTURAS = DTB_FACTURAS.CreateDataReader
            While DTR_FACTURAS.Read
                Dim LNG_ID As Long = LNG_FILTRO(DTR_FACTURAS("ID").ToString)
                ' Each ticket gets the next consecutive number, padded to 8 digits. For example,
                ' starting at 100 gives 00000100, 00000101 and so on. Updates already applied stay
                ' in place if a later one fails.
                STR_SELECT = " UPDATE TBL_FACTURAS_CABECERAS SET NUMERO = "
                STR_SELECT &= SQL_FORMATO(LNG_NUMERO.ToString.PadLeft(8, "0"c), 6, 2)
                STR_SELECT &= " WHERE ID = " & LNG_ID & " AND ID_USUARIO = " & LID_LOGIN
                If SQL_QUERY(STR_SELECT, "", "") Then
                    LNG_NUMERO += 1
                Else
                    MsgBox("ERROR REENUMERANDO LAS FACTURAS")
                    Exit Sub
                End If
            End While
            DTR_FACTURAS.Close()
            ws.Dispose()
            ws = Nothing
        Catch ex As Exception
            MsgBox("ERROR REENUMERANDO LAS FACTURAS")
            Exit Sub
        End Try


        ' The reload passes no search text, so only the month and year filters apply afterwards.
        LLENAR_GRID_FACTURAS()
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_QUERY As String = ""
        If GRID_FACTURAS.Rows.Count = 0 Then
            MsgBox("SELECCIONE LAS FACTURAS QUE DESEE ELIMINAR")
            Exit Sub
        End If
        Dim LNG_NUM As Long = GRID_FACTURAS.SelectedRows.Count
        Dim ROWS_SEL As DataGridViewSelectedRowCollection = GRID_FACTURAS.SelectedRows

        ' Nothing happens unless at least one row is selected and the user confirms.
        If LNG_NUM > 0 Then
            If MsgBox("SE HAN ENCONTRADO " & LNG_NUM & " FACTURAS PARA ELIMINAR, ¿ESTA COMPLETAMENTE SEGURO DE CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                For Each dg_row As DataGridViewRow In ROWS_SEL
                    If GRID_FACTURAS.Rows.Count > 0 Then
                        ' Deletion only sets ELIMINADO = 1 and is limited to the logged-in user's
                        ' rows. A failure stops the loop, and rows flagged earlier stay flagged.
                        STR_QUERY = "UPDATE TBL_FACTURAS_CABECERAS SET ELIMINADO = 1 WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & CLng(dg_row.Cells(0).Value)
                        If Not SQL_QUERY(STR_QUERY, "", "") Then
                            MsgBox("ERROR ELIMINADO LAS REFERENCIAS")
                            Exit Sub
                        End If
                    End If
                Next dg_row
                LLENAR_GRID_FACTURAS(TXT_BUSCAR.Text)
            End If
        End If

    End Sub

End Class
