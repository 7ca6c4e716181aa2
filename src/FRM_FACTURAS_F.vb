''' <summary>
''' Lists one user's invoice headers (TIPO = 1) in a grid filtered by month, year and a search box,
''' totals the listed and selected amounts, and lets permitted users renumber a date range or
''' soft-delete selected rows. Load applies the BLN_SEG permission checks, fills the month and year
''' combos, selects the current month and year and loads the grid. Only then does it set
''' BOOL_CARGADO, so combo events fired during filling are ignored. Later refreshes all go through
''' LLENAR_GRID_FACTURAS: combo changes, the one-second typing timer, a return from the detail form,
''' and deletion. Column 8 of the grid holds TOTAL, which the summing loops and the row colouring
''' read.
''' </summary>
Public Class FRM_FACTURAS_F
    Dim LID_LOCAL As Long
    Dim LID_TIPO As Long = 2
    ''' <summary>
    ''' Stays False until Load has finished, so the combo and selection handlers do nothing while
    ''' the form is still being filled.
    ''' </summary>
    Dim BOOL_CARGADO As Boolean = False
    ''' <summary>
    ''' Works as a one-shot delay: each keystroke restarts it, and its Tick stops it and refreshes
    ''' the grid once.
    ''' </summary>
    Private tmrTimeNew As New Timer
    Private Sub FRM_FACTURAS_F_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Runs on every resize, so any border style set elsewhere is removed as soon as the form
        ' changes size.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing closes the form, and the Disposed handler then stops and releases the timer.
        Dispose()
    End Sub

    Private Sub FRM_FACTURAS_F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        ' Without the FACTURAS permission the form disposes itself before any query runs.
        If BLN_SEG(INT_BLNSEG.FACTURAS) = False Then
            'ERROR DE SEGURIDAD
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            'NO REENUMERAR/ELIMINAR POR DIA HOY
            CMD_REENUMERAR.Enabled = False
            CMD_ELIMINAR.Enabled = False
        End If
        ' Either this flag or SOLOLECTURA disables deletion, and neither check re-enables it.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            'NO ELIMINAR NADA JAMAS
            CMD_ELIMINAR.Enabled = False
        End If
        If BLN_SEG(INT_BLNSEG.VERSOLOHOY) Then
            'NO MODIFICA FECHAS
            GroupBox1.Enabled = False
        End If
        Dim STRSELECT As String = ""
        STRSELECT = "SELECT 0 AS ID, 'TODOS' AS MES FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        STRSELECT = STRSELECT & " UNION SELECT * FROM TBL_AUX_MESES"
        LLENAR_COMBO(CMB_MES, STRSELECT, "MES", "ID")
        STRSELECT = "SELECT DISTINCT 0 AS ID, 'TODOS' AS AÑO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        ' Years come from the user's non-deleted invoices, plus the current year from the next
        ' line, so Today.Year can be selected even with no invoices; UNION drops the duplicate
        ' when both give the same year.
        STRSELECT = STRSELECT & " UNION SELECT DISTINCT YEAR(FECHA), CAST(YEAR(FECHA) AS NVARCHAR) FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STRSELECT = STRSELECT & " UNION SELECT YEAR(CURRENT_TIMESTAMP), CAST(YEAR(CURRENT_TIMESTAMP) AS NVARCHAR) FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        LLENAR_COMBO(CMB_AÑO, STRSELECT, "AÑO", "ID")

        ' These run while BOOL_CARGADO is still False, so they trigger no refresh; the grid is
        ' loaded once, explicitly, right after.
        CMB_MES.SelectedValue = Today.Month
        CMB_AÑO.SelectedValue = Today.Year
        LLENAR_GRID_FACTURAS()
        TXT_BUSCAR.Focus()
        BOOL_CARGADO = True
        ' The handler is attached here, but the timer only starts when the search text changes.
        tmrTimeNew.Interval = 1000
        AddHandler tmrTimeNew.Tick, AddressOf tmrTimeNew_Tick
    End Sub
    Private Sub LLENAR_GRID_FACTURAS(Optional ByVal STR_BUSQUEDA As String = "")
        Dim STRSELECT As String = ""
        Dim DBL_TOTAL As Double = 0
        ' Accents are stripped from the search text before it is put into the query.
        STR_BUSQUEDA = RemoveDiacritics(STR_BUSQUEDA)
        STRSELECT = "SELECT A.ID, A.FECHA, RTRIM(LTRIM(B.LETRA)) + RTRIM(LTRIM(A.NUMERO)) AS CODIGO, A.NOMBRE, A.OBSERVACIONES, UPPER(A.FPAGO) AS FORMA_PAGO, "
        STRSELECT = STRSELECT & " A.BASE_IMP, A.IVA, A.TOTAL "
        STRSELECT = STRSELECT & " FROM CS_REPORT_FACTURAS_RESUMEN A "
        STRSELECT = STRSELECT & " LEFT JOIN TBL_AUX_TIPO_DOCUMENTO B ON A.TIPO = B.ID "
        STRSELECT = STRSELECT & " WHERE A.TIPO = 1 AND ID_USUARIO = " & LID_LOGIN

        ' Today-only users see only today's invoices, whatever the month and year combos add.
        If BLN_SEG(INT_BLNSEG.VERSOLOHOY) = True Then
            'SI SOLO PUEDE VER EL DIA DE HOY
            STRSELECT = STRSELECT & " AND A.FECHA = " & SQL_FORMATO(Today.ToShortDateString, 1, 2)
        End If
        If STR_BUSQUEDA <> "" Then
            If STR_BUSQUEDA.Length = 2 And IsNumeric(STR_BUSQUEDA) = True Then
                If COMBO_FORMATO(CMB_MES) > 0 Then
                    STRSELECT = STRSELECT & " AND MONTH(A.FECHA) = " & COMBO_FORMATO(CMB_MES)
                End If
                If COMBO_FORMATO(CMB_AÑO) > 0 Then
                    STRSELECT = STRSELECT & " AND YEAR(A.FECHA) = " & COMBO_FORMATO(CMB_AÑO)
                End If
                STRSELECT = STRSELECT & " AND DAY(A.FECHA) = " & STR_BUSQUEDA
            Else
                ' Single quotes are doubled so they stay inside the SQL literal. Name and
                ' observations match anywhere, but NUMERO only as a suffix, so "12" finds 00000012
                ' and 00000112. The month and year combos are not applied in this branch.
                STR_BUSQUEDA = STR_BUSQUEDA.Replace("'", "''")
                STRSELECT = STRSELECT & " And (A.NOMBRE Like '%" & STR_BUSQUEDA & "%' OR "
                STRSELECT = STRSELECT & " A.NUMERO LIKE '%" & STR_BUSQUEDA & "' OR A.OBSERVACIONES LIKE '%" & STR_BUSQUEDA & "%')"
            End If

        Else
            If COMBO_FORMATO(CMB_MES) > 0 Then
                STRSELECT = STRSELECT & " AND MONTH(A.FECHA) = " & COMBO_FORMATO(CMB_MES)
            End If
            If COMBO_FORMATO(CMB_AÑO) > 0 Then
                STRSELECT = STRSELECT & " AND YEAR(A.FECHA) = " & COMBO_FORMATO(CMB_AÑO)
            End If
        End If

        ' Newest first; time and then number break ties within the same date.
        STRSELECT = STRSELECT & " ORDER BY A.FECHA DESC, A.HORA DESC, A.NUMERO DESC"
        LLENAR_GRID(GRID_FACTURAS, STRSELECT, True, "", "")

        ' Sums column 8 (TOTAL) over every listed row, negatives included: rows of 100 and -20
        ' give 80.
        For X = 0 To GRID_FACTURAS.RowCount - 1
            DBL_TOTAL = DBL_TOTAL + DBL_FILTRO(GRID_FACTURAS.Item(8, X).Value)
        Next
        TXT_IMPORTE.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
    End Sub

    Private Sub GRID_FACTURAS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_FACTURAS.CellFormatting
        Try
            ' Every cell is coloured by the TOTAL of its own row, so a negative invoice shows
            ' entirely in red; any exception is swallowed and the cell keeps its default colour.
            If DBL_FILTRO(GRID_FACTURAS.Item(8, e.RowIndex).Value) < 0 Then
                e.CellStyle.ForeColor = Color.Red
            Else
                e.CellStyle.ForeColor = Color.Black
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles both combos, and keeps the current search text when reloading.
    ''' </summary>
    Private Sub CMB_MES_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMB_MES.SelectedValueChanged, CMB_AÑO.SelectedValueChanged
        If BOOL_CARGADO = False Then Exit Sub
        LLENAR_GRID_FACTURAS(TXT_BUSCAR.Text)
    End Sub

    Private Sub GRID_FACTURAS_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_FACTURAS.SelectionChanged
        If BOOL_CARGADO = False Then Exit Sub
        ' Rebuilt from zero on each selection change, adding TOTAL only for selected rows.
        Dim DBL_TOTAL As Double = 0
        For X = 0 To GRID_FACTURAS.RowCount - 1
            If GRID_FACTURAS.Rows(X).Selected = True Then
                DBL_TOTAL = DBL_TOTAL + DBL_FILTRO(GRID_FACTURAS.Item(8, X).Value)
            End If
        Next
        TXT_SELECCIONADO.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
    End Sub

    Private Sub GRID_FACTURAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_FACTURAS.DoubleClick
        Try
            If GRID_FACTURAS.Rows.Count < 1 Then Exit Sub
            ' The current row index and scroll position are saved before the detail form opens for
            ' this row's ID, then restored after the reload so edits show in place.
            Dim LNG_INDEXGRID As Long = GRID_FACTURAS.CurrentRow.Index
            Dim INT_LINEA As Integer = GRID_FACTURAS.FirstDisplayedScrollingRowIndex
            FRM_FACTURAS_DETALLE.Ficha(1, GRID_FACTURAS.CurrentRow.Cells("ID").Value)
            LLENAR_GRID_FACTURAS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
            ' Clears the selection the reload puts on row 0, then restores the scroll position and
            ' reselects the same index; if the list is now shorter, the Catch ends the restore
            ' without a message.
            GRID_FACTURAS.Rows(0).Selected = False
            GRID_FACTURAS.FirstDisplayedScrollingRowIndex = INT_LINEA
            GRID_FACTURAS.Rows(LNG_INDEXGRID).Selected = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FRM_FACTURAS_F_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub

    Private Sub tmrTimeNew_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Stopping first makes the timer fire only once per burst of typing.
        tmrTimeNew.Stop()
        LLENAR_GRID_FACTURAS(TXT_BUSCAR.Text)
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Restarting resets the one-second countdown, so the query runs one second after the last
        ' keystroke.
        tmrTimeNew.Stop()
        tmrTimeNew.Start()
    End Sub

    Private Sub CMD_REENUMERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_REENUMERAR.Click
        Dim STRSELECT As String = ""
        Dim STRFECHA1, STRFECHA2 As String
        Dim DTFECHAINICIO, DTFECHAFIN As Date
        Dim LNG_CONTADOR As Long = 0
        Try
            STRFECHA1 = InputBox("INTRODUZCA LA FECHA DE INICIO EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2010")
            ' Text that cannot be turned into a date throws here, and the Catch below shows the
            ' date error and cancels the whole renumbering.
            DTFECHAINICIO = FormatDateTime(STRFECHA1, DateFormat.ShortDate)
            If IsDate(DTFECHAINICIO) = False Then
                MsgBox("INTRODUZCA UNA FECHA DE INICIO VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If
            STRFECHA2 = InputBox("INTRODUZCA LA FECHA DE FIN EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2011")
            DTFECHAFIN = FormatDateTime(STRFECHA2, DateFormat.ShortDate)
            If IsDate(DTFECHAFIN) = False Then
                MsgBox("INTRODUZCA UNA FECHA DE FIN VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim STR_NUMERO As String = InputBox("INTRODUZCA EL NUMERO DESDE EL QUE QUIERA HACER LA REENUMERACION")
            ' A value that LNG_FILTRO turns into 0 is rejected, as is anything longer than 8
            ' characters, because the number is padded to 8 digits.
            LNG_CONTADOR = LNG_FILTRO(STR_NUMERO)
            If LNG_CONTADOR = 0 Then
                MsgBox("EL NUMERO DE FACTURA DEBE SER DE TIPO NUMERICO")
                Exit Sub
            ElseIf STR_NUMERO.Length > 8 Then
                MsgBox("EL NUMERO DE FACTURA NO DEBE SER SUPERIOR A 8 CARACTERES")
                Exit Sub
            End If
        Catch
            MsgBox("ERROR AL TRATAR LA FECHA PARA LA VALIDACIÓN.", MsgBoxStyle.Information, "FECHA INVÁLIDA")
            Exit Sub
        End Try

        STRSELECT = " SELECT ID FROM TBL_FACTURAS_CABECERAS "
        STRSELECT = STRSELECT & " WHERE ELIMINADO = 0 AND TIPO = 1 AND ID_USUARIO = " & LID_LOGIN
        STRSELECT = STRSELECT & " AND FECHA >= " & SQL_FORMATO(DTFECHAINICIO.ToShortDateString, 1, 2)
        STRSELECT = STRSELECT & " AND FECHA <=  " & SQL_FORMATO(DTFECHAFIN.ToShortDateString, 1, 2)
        ' Ascending date and time order makes the earliest invoice in the range get the starting
        ' number.
        STRSELECT = STRSELECT & " ORDER BY FECHA, HORA"
        Dim REGISTRO As DataTableReader = Nothing
        Dim ws As SoldaVioWs.Services = Nothing
        Try
            Dim DTTEMPORALDATATABLE As DataTable
            Dim LNG_ID As Long
            ws = New SoldaVioWs.Services
            ' The select runs through the web service at STR_SERVIDOR, using STR_TOKEN and STR_BD.
            ws.Url = STR_SERVIDOR & "/Services.asmx"
            DTTEMPORALDATATABLE = ws.DB_DATATABLE(STRSELECT, STR_TOKEN, STR_BD)
            REGISTRO = DTTEMPORALDATATABLE.CreateDataReader
            Do While REGISTRO.Read = True
                LNG_ID = LNG_FILTRO(REGISTRO.Item("ID").ToString)
                ' Rows are updated one by one: with a start of 25, three invoices become 00000025,
                ' 00000026 and 00000027. On the first failed update the loop stops, leaving the
                ' earlier rows renumbered and the grid not refreshed.
                STRSELECT = " UPDATE TBL_FACTURAS_CABECERAS SET NUMERO = "
                STRSELECT = STRSELECT & SQL_FORMATO(LNG_CONTADOR.ToString.PadLeft(8, "0"c), 6, 2)
                STRSELECT = STRSELECT & " WHERE ID = " & LNG_ID & " AND ID_USUARIO = " & LID_LOGIN
                If SQL_QUERY(STRSELECT, "", "") = True Then
                    LNG_CONTADOR = LNG_CONTADOR + 1
                Else
                    MsgBox("ERROR REENUMERANDO LAS FACTURAS")
                    Exit Sub
                End If
            Loop
            REGISTRO.Close()
            ws.Dispose()
            ws = Nothing
        Catch ex As Exception
            MsgBox("ERROR REENUMERANDO LAS FACTURAS")
            Exit Sub
        Finally
            ' Finally runs on every exit, including the Exit Sub calls above, so the reader and
            ' the service are released whenever they were created.
            If REGISTRO IsNot Nothing Then REGISTRO.Close()
            If ws IsNot Nothing Then ws.Dispose()
        End Try
        ' Reloads with no search text, so only the month and year filters apply even if TXT_BUSCAR
        ' still has text.
        LLENAR_GRID_FACTURAS()

    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STRSELECT As String = ""
        If GRID_FACTURAS.Rows.Count = 0 Then
            MsgBox("SELECCIONE LAS FACTURAS QUE DESEE ELIMINAR")
            Exit Sub
        End If
        ' SelectedRows counts only fully selected rows; with none selected, the click does nothing
        ' and shows no message.
        Dim LNG_SEL As Long = GRID_FACTURAS.SelectedRows.Count
        Dim selectedRows As DataGridViewSelectedRowCollection = GRID_FACTURAS.SelectedRows
        If LNG_SEL > 0 Then
            If MsgBox("SE HAN ENCONTRADO " & LNG_SEL & " FACTURAS PARA ELIMINAR, ¿ESTA COMPLETAMENTE SEGURO DE CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                For Each row As DataGridViewRow In selectedRows
                    If GRID_FACTURAS.Rows.Count > 0 Then
                        ' Marks the row deleted by setting ELIMINADO = 1, the flag the renumbering
                        ' and year queries filter on. Cell 0 holds the invoice ID. On the first
                        ' failure the loop stops, earlier rows stay deleted, and the grid is not
                        ' refreshed.
                        STRSELECT = "UPDATE TBL_FACTURAS_CABECERAS SET ELIMINADO = 1 WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & CLng(row.Cells(0).Value)
                        If SQL_QUERY(STRSELECT, "", "") = False Then
                            MsgBox("ERROR ELIMINADO LAS REFERENCIAS")
                            Exit Sub
                        End If
                    End If
                Next
                ' The refresh keeps the current search text.
                LLENAR_GRID_FACTURAS(TXT_BUSCAR.Text)
            Else
                Exit Sub
            End If
        End If
    End Sub
End Class
