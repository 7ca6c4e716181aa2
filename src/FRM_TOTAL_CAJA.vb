''' <summary>
''' Shows the logged-in user's cash-register movements and totals for a date range, broken down by
''' payment method, product group and VAT rate, and fills temporary tables that the print options
''' use. Load checks access, names the five payment-method labels and radios from TBL_AUX_FPAGO, and
''' then resets the dates to today. A search, started by the search button, the Hoy button or Enter
''' in the end date, runs CARGAR_CONDICIONES and then CARGAR_TOTALES. CARGAR_CONDICIONES builds the
''' shared STR_CONDICION WHERE clause and reloads the movement grid. CARGAR_TOTALES reuses that
''' clause for its sums, rewrites TMP_FACTURAS_SUBTOTALES and TMP_FACTURAS_IVA for this user, and
''' refreshes the VAT grid from the second table. All data comes through web-service calls that send
''' SQL text with STR_TOKEN and STR_BD.
''' </summary>
Public Class FRM_TOTAL_CAJA

    '''''''''''''''''''''''''''''
    '''' DECLARACION VARIABLES 
    '''''''''''''''''''''''''''''
    Dim STR_CONDICION As String = ""
    Dim LID_TIPO As Long = 0
    Dim LID_FPAGO As Long = 0

    Private Sub FRM_TOTAL_CAJA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ASIGNAR_COLOR_FORM(Me)

        ' This screen requires BLN_SEG(INT_BLNSEG.TOTALCAJA); without it the form is disposed.
        If BLN_SEG(INT_BLNSEG.TOTALCAJA) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' With BLN_SEG(INT_BLNSEG.CAJA2FECHAS), the dates and the search button are locked. Only today's range, set by
        ' LIMPIAR or the Hoy button, can be shown.
        If BLN_SEG(INT_BLNSEG.CAJA2FECHAS) = True Then 'EDITAR CAJA ANTERIOR 
            CMD_BUSCAR.Enabled = False
            MV_FECHA_INICIO.Enabled = False
            MV_FECHA_FIN.Enabled = False
        End If

        Try
            ' Errors while naming the payment methods are swallowed, so the controls keep their
            ' designer text and the form still opens.
            Dim SQL As String = ""
            SQL = "SELECT * FROM TBL_AUX_FPAGO ORDER BY ID"


            Dim WS_ZALVORIO As New SoldaVioWs.Services
            WS_ZALVORIO.Url = STR_SERVIDOR + "/Services.asmx"
            Dim _DataTable As New DataTable
            Dim _DataReader As DataTableReader
            _DataTable = WS_ZALVORIO.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)
            _DataReader = _DataTable.CreateDataReader

            While _DataReader.Read
                Dim LNG_FPAGO As Long = LNG_FILTRO(_DataReader.Item("ID").ToString)
                ' Names are cut to 8 characters, and a dot marks that a cut happened: a
                ' 12-character name shows as its first 8 characters followed by a dot.
                Dim TXT_FPAGO As String = Microsoft.VisualBasic.Left(_DataReader.Item("FPAGO").ToString, 8)
                If _DataReader.Item("FPAGO").ToString.Length > 8 Then
                    TXT_FPAGO = TXT_FPAGO + "."
                End If
                ' Only ID values 1 to 5 have a label and radio pair. Rows with other IDs are
                ' ignored, and an ID missing from the table leaves its pair unchanged.
                Select Case LNG_FPAGO
                    Case 1
                        LBL_METALICO.Text = TXT_FPAGO
                        RD_METALICO.Text = TXT_FPAGO
                    Case 2
                        LBL_TARJETAS.Text = TXT_FPAGO
                        RD_TARJETA.Text = TXT_FPAGO
                    Case 3
                        LBL_VALE.Text = TXT_FPAGO
                        RD_VALE.Text = TXT_FPAGO
                    Case 4
                        LBL_BANCO.Text = TXT_FPAGO
                        RD_BANCO.Text = TXT_FPAGO
                    Case 5
                        LBL_PAYPAL.Text = TXT_FPAGO
                        RD_PAYPAL.Text = TXT_FPAGO
                End Select
            End While
            _DataReader.Close()
            WS_ZALVORIO.Dispose()
            WS_ZALVORIO = Nothing

        Catch ex As Exception

        End Try

        ' Runs even when the name load failed, so the form always starts on today's range with an
        ' empty movement grid.
        LIMPIAR()

    End Sub

    Private Sub CMD_HOY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_HOY.Click

        ' Calls the search handler directly, not through the button, so it still works when
        ' CAJA2FECHAS has disabled CMD_BUSCAR and the date pickers.
        MV_FECHA_INICIO.Text = Today.ToShortDateString().ToString()
        MV_FECHA_FIN.Text = Today.ToShortDateString().ToString()

        CMD_BUSCAR_Click(sender, e)

    End Sub

    Private Sub MV_FECHA_FIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MV_FECHA_FIN.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                CMD_BUSCAR_Click(sender, e)
        End Select

    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the filter inputs, the movement grid and the grand total only; the per-method boxes,
    ''' GRID_GRUPOS and GRID_IVA keep their last values until the next search.
    ''' </summary>
    Private Sub LIMPIAR()

        MV_FECHA_INICIO.Text = Today.ToShortDateString().ToString()
        MV_FECHA_FIN.Text = Today.ToShortDateString().ToString()
        GRID_CAJA.Rows.Clear()
        OPT_TODO_TIPO.Checked = True
        TXT_TOTAL.Text = ""

    End Sub

    Private Sub CMD_BUSCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_BUSCAR.Click

        ' The three buttons stay disabled while the queries run, which blocks a second search or a
        ' print from starting mid-way. The Finally block turns them back on even after an error.
        CMD_BUSCAR.Enabled = False
        CMD_HOY.Enabled = False
        CMD_IMPRIMIR.Enabled = False

        Try

            ' The order matters: CARGAR_TOTALES reads STR_CONDICION, so running it first would sum
            ' with the previous search's filter.
            CARGAR_CONDICIONES()
            CARGAR_TOTALES()

            Me.MV_FECHA_INICIO.Focus()

        Catch ex As Exception
            ' Blanks the grand total so that a failed search does not leave the previous figure on
            ' screen.
            TXT_TOTAL.Text = ""
            MsgBox("NO SE HA PODIDO CALCULAR EL TOTAL DE CAJA: " & ex.Message)
        Finally
            ' The search button stays disabled after a search when BLN_SEG(INT_BLNSEG.CAJA2FECHAS) is set, matching
            ' the lock applied in Load.
            If BLN_SEG(INT_BLNSEG.CAJA2FECHAS) = False Then
                CMD_BUSCAR.Enabled = True
            End If
            CMD_HOY.Enabled = True
            CMD_IMPRIMIR.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Fills the per-method count and amount boxes, the grand total, the expense boxes and the
    ''' group grid. It then saves those figures and a VAT summary in per-user temporary tables for
    ''' printing. If the first delete fails, nothing is recalculated.
    ''' </summary>
    Private Sub CARGAR_TOTALES()

        Dim SQL As String = ""

        ' Each user has one subtotal row. Deleting it first keeps the insert below from adding a
        ' second row for the same ID_USUARIO.
        SQL = " DELETE FROM TMP_FACTURAS_SUBTOTALES WHERE ID_USUARIO = " & LID_LOGIN
        If SQL_QUERY(SQL, "", "") = False Then
            MsgBox("NO SE HA PODIDO ELIMINAR LA TABLA TEMPORAL DE IMPRESION")
        Else

            ' All five pairs start at zero because the GROUP BY below returns no row for a method
            ' with no movements, and that method would otherwise keep stale figures.
            Me.TXT_CI_METALICO.Text = 0
            Me.TXT_TI_METALICO.Text = STR_FORMATO(0, 3, 2)
            Me.TXT_CI_VISAS.Text = 0
            Me.TXT_TI_VISAS.Text = STR_FORMATO(0, 3, 2)
            Me.TXT_CI_VALE.Text = 0
            Me.TXT_TI_VALE.Text = STR_FORMATO(0, 3, 2)
            Me.TXT_CI_BANCO.Text = 0
            Me.TXT_TI_BANCO.Text = STR_FORMATO(0, 3, 2)
            Me.TXT_CI_PAYPAL.Text = 0
            Me.TXT_TI_PAYPAL.Text = STR_FORMATO(0, 3, 2)

            ' Returns one row per FPAGO. For example, three cash rows of 10, 20 and 5.5 give FPAGO
            ' 1 with CUENTA 3 and TOTAL 35.5, which fill the metálico boxes.
            SQL = "SELECT FPAGO, COUNT(*) AS CUENTA, SUM(TOTAL) AS TOTAL FROM CS_TOTAL_CAJA " & STR_CONDICION & " GROUP BY FPAGO "

            Dim WS_ZALVORIO As New SoldaVioWs.Services
            WS_ZALVORIO.Url = STR_SERVIDOR + "/Services.asmx"
            Dim _DataTable As New DataTable
            Dim _DataReader As DataTableReader
            _DataTable = WS_ZALVORIO.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)
            _DataReader = _DataTable.CreateDataReader

            While _DataReader.Read

                Dim LNG_FPAGO As Long = LNG_FILTRO(_DataReader.Item("FPAGO").ToString)
                Dim LNG_CUENTA As Long = LNG_FILTRO(_DataReader.Item("CUENTA").ToString)
                Dim DBL_TOTAL As Double = DBL_FILTRO(_DataReader.Item("TOTAL").ToString)

                Select Case LNG_FPAGO
                    Case 1
                        Me.TXT_CI_METALICO.Text = LNG_CUENTA.ToString
                        Me.TXT_TI_METALICO.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
                    Case 2
                        Me.TXT_CI_VISAS.Text = LNG_CUENTA.ToString
                        Me.TXT_TI_VISAS.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
                    Case 3
                        Me.TXT_CI_VALE.Text = LNG_CUENTA.ToString
                        Me.TXT_TI_VALE.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
                    Case 4
                        Me.TXT_CI_BANCO.Text = LNG_CUENTA.ToString
                        Me.TXT_TI_BANCO.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
                    Case 5
                        Me.TXT_CI_PAYPAL.Text = LNG_CUENTA.ToString
                        Me.TXT_TI_PAYPAL.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
                End Select
            End While
            _DataReader.Close()

            ' The grand total uses the same condition as the breakdown, so it equals the sum of
            ' the method rows the query returns.
            SQL = "SELECT SUM(TOTAL) FROM CS_TOTAL_CAJA " & STR_CONDICION
            Dim TOTAL_CAJA As Double = DBL_SCALAR(SQL)
            Me.TXT_TOTAL.Text = STR_FORMATO(TOTAL_CAJA.ToString, 3, 2)

            ' Appending with AND works because STR_CONDICION always begins with WHERE. This sum
            ' goes only into the INGRESOS column of the print row.
            SQL = "SELECT SUM(TOTAL) FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND ID_TIPO = 2 AND TIPO = 1"
            Dim TOTAL_IMPAGADOS As Double = DBL_SCALAR(SQL)

            ' An aggregate query without GROUP BY returns exactly one row even when nothing
            ' matches, so the loop below runs once and overwrites the gastos boxes on every
            ' search.
            SQL = "SELECT COUNT(*) AS CUENTA, SUM(TOTAL) AS TOTAL FROM CS_TOTAL_CAJA " & STR_CONDICION & " AND ID_TIPO = 2 AND TIPO = 2"

            _DataTable = WS_ZALVORIO.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)
            _DataReader = _DataTable.CreateDataReader

            While _DataReader.Read

                Dim LNG_CUENTA As Long = LNG_FILTRO(_DataReader.Item("CUENTA").ToString)
                Dim DBL_TOTAL As Double = DBL_FILTRO(_DataReader.Item("TOTAL").ToString)

                Me.TXT_CI_GASTOS.Text = LNG_CUENTA.ToString
                Me.TXT_TI_GASTOS.Text = STR_FORMATO(DBL_TOTAL, 3, 2)
            End While
            _DataReader.Close()

            GRID_GRUPOS.Rows.Clear()
            Dim DBL_DETALLES As Double = 0

            ' Sums invoice lines by product group. The joins match the reference and the header of
            ' the same ID_USUARIO, and lines whose header has DEUDA other than 0 are left out.
            SQL = " SELECT B.GRUPO, SUM(A.TOTAL) AS IMPORTE "
            SQL += " FROM CS_FACTURAS_LINEAS A "
            SQL += " LEFT JOIN CS_REFERENCIAS B ON A.ID_REFERENCIA = B.ID AND B.ID_USUARIO = A.ID_USUARIO"
            SQL += " LEFT JOIN TBL_FACTURAS_CABECERAS C ON A.ID_FACTURA = C.ID AND A.ID_USUARIO = C.ID_USUARIO "
            SQL += " WHERE A.TIPO = 2 AND C.DEUDA = 0 AND (A.FECHA BETWEEN " & SQL_FORMATO(MV_FECHA_INICIO.Value.ToShortDateString(), 1, 2)
            SQL += " AND " & SQL_FORMATO(MV_FECHA_FIN.Value.ToShortDateString(), 1, 2) & ")"

            ' The same payment-method radio chain as CARGAR_CONDICIONES: the first checked radio
            ' adds its filter, and none checked leaves every method in.
            If RD_METALICO.Checked = True Then
                SQL += " AND A.FPAGO = 1"
            ElseIf RD_TARJETA.Checked = True Then
                SQL += " AND A.FPAGO = 2"
            ElseIf RD_VALE.Checked = True Then
                SQL += " AND A.FPAGO = 3"
            ElseIf RD_BANCO.Checked = True Then
                SQL += " AND A.FPAGO = 4"
            ElseIf RD_PAYPAL.Checked = True Then
                SQL += " AND A.FPAGO = 5"
            End If

            SQL += " AND C.DEUDA = 0 AND (A.FECHA BETWEEN " & SQL_FORMATO(MV_FECHA_INICIO.Value.ToShortDateString(), 1, 2)
            SQL += " AND " & SQL_FORMATO(MV_FECHA_FIN.Value.ToShortDateString(), 1, 2) & ")"
            SQL += " AND A.ID_USUARIO = " & LID_LOGIN
            SQL += " GROUP BY B.GRUPO "

            _DataTable = WS_ZALVORIO.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)
            _DataReader = _DataTable.CreateDataReader

            While _DataReader.Read
                Dim DBL_IMPORTE As Double = DBL_FILTRO(_DataReader.Item("IMPORTE").ToString)
                Dim GRUPO As String = _DataReader.Item("GRUPO").ToString
                ' A line with no matching reference gets a DBNull group, which ToString turns into
                ' an empty string, so it is listed as S/N.
                If GRUPO = "" Then GRUPO = "S/N"
                ' Every amount goes into DBL_DETALLES, but only positive amounts get a grid row,
                ' so zero or negative groups still count toward the OTROS balance.
                DBL_DETALLES += DBL_IMPORTE
                If DBL_IMPORTE > 0 Then
                    GRID_GRUPOS.Rows.Add(GRUPO, STR_FORMATO(DBL_IMPORTE, 3, 2))
                End If
            End While
            _DataReader.Close()

            WS_ZALVORIO.Dispose()
            WS_ZALVORIO = Nothing

            ' Any gap between the grand total and the group details becomes an OTROS row. For
            ' example, a total of 500 and group amounts of 420 give OTROS 80. The comparison is an
            ' exact Double equality.
            If TOTAL_CAJA <> DBL_DETALLES Then
                GRID_GRUPOS.Rows.Add("OTROS", STR_FORMATO(TOTAL_CAJA - DBL_DETALLES, 3, 2))
            End If

            ' The values are taken back from the text boxes just filled, so the print row matches
            ' what is on screen. This includes the gastos boxes, which the query above always
            ' sets.
            SQL = "INSERT INTO TMP_FACTURAS_SUBTOTALES (ID_USUARIO, FECHA_INICIO, FECHA_FIN, METALICO, VISAS, VALE, BANCO, PAYPAL, "
            SQL += " TOT_METALICO, TOT_VISAS, TOT_VALE, TOT_BANCO, TOT_PAYPAL, "
            SQL += " INGRESOS, GASTOS, TOTAL) VALUES (" & LID_LOGIN & ","
            SQL += SQL_FORMATO(MV_FECHA_INICIO.Value.ToShortDateString(), 1, 2) & ","
            SQL += SQL_FORMATO(MV_FECHA_FIN.Value.ToShortDateString(), 1, 2) & ","
            SQL += SQL_FORMATO(TXT_CI_METALICO.Text, 7, 2) & ","
            SQL += SQL_FORMATO(TXT_CI_VISAS.Text, 7, 2) & ","
            SQL += SQL_FORMATO(TXT_CI_VALE.Text, 7, 2) & ","
            SQL += SQL_FORMATO(TXT_CI_BANCO.Text, 7, 2) & ","
            SQL += SQL_FORMATO(TXT_CI_PAYPAL.Text, 7, 2) & ","
            SQL += SQL_FORMATO(TXT_TI_METALICO.Text, 2, 2) & ","
            SQL += SQL_FORMATO(TXT_TI_VISAS.Text, 2, 2) & ","
            SQL += SQL_FORMATO(TXT_TI_VALE.Text, 2, 2) & ","
            SQL += SQL_FORMATO(TXT_TI_BANCO.Text, 2, 2) & ","
            SQL += SQL_FORMATO(TXT_TI_PAYPAL.Text, 2, 2) & ","
            SQL += SQL_FORMATO(TOTAL_IMPAGADOS.ToString, 2, 2) & ","
            SQL += SQL_FORMATO(TXT_TI_GASTOS.Text, 2, 2) & ","
            SQL += SQL_FORMATO(TOTAL_CAJA.ToString, 2, 2) & ")"

            If SQL_QUERY(SQL, "", "") = False Then
                MsgBox("NO SE HA PODIDO ACTUALIZAR LOS CAMPOS EN LA TABLA TEMPORAL DE IMPRESION")
            End If

            ' The VAT summary is rebuilt in the database by an INSERT ... SELECT. Clearing the
            ' user's old rows first keeps two searches from adding up.
            SQL = " DELETE FROM TMP_FACTURAS_IVA WHERE ID_USUARIO = " & LID_LOGIN
            If SQL_QUERY(SQL, "", "") = False Then
                MsgBox("NO SE HA PODIDO ELIMINAR LA TABLA TEMPORAL DE IMPRESION")
            Else

                SQL = "INSERT INTO TMP_FACTURAS_IVA (ID_USUARIO, TIPO_IVA, DESCRIPCION, TOTAL) "
                SQL += "SELECT " & LID_LOGIN & ", A.IVA, B.DESCRIPCION, SUM(A.TOTAL) AS IMPORTE "
                SQL += " FROM CS_FACTURAS_LINEAS A"
                SQL += " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID"
                SQL += " WHERE (A.FECHA BETWEEN " & SQL_FORMATO(MV_FECHA_INICIO.Value.ToShortDateString(), 1, 2)
                SQL += " AND " & SQL_FORMATO(MV_FECHA_FIN.Value.ToShortDateString(), 1, 2) & ")"
                SQL += " AND A.TIPO = 2 "
                SQL += " AND A.ID_USUARIO = " & LID_LOGIN

                ' Entry and exit are chosen here by the sign of the line total: positive counts as
                ' entrada, zero or negative as salida. CARGAR_CONDICIONES uses the TIPO column for
                ' this choice.
                If RB_ENTRADA.Checked = True Then
                    SQL += " AND A.TOTAL > 0"
                ElseIf RB_SALIDA.Checked = True Then
                    SQL += " AND A.TOTAL <= 0"
                End If

                If RD_METALICO.Checked = True Then
                    SQL += " AND FPAGO = 1"
                ElseIf RD_TARJETA.Checked = True Then
                    SQL += " AND FPAGO = 2"
                ElseIf RD_VALE.Checked = True Then
                    SQL += " AND FPAGO = 3"
                ElseIf RD_BANCO.Checked = True Then
                    SQL += " AND FPAGO = 4"
                ElseIf RD_PAYPAL.Checked = True Then
                    SQL += " AND FPAGO = 5"
                End If

                SQL += " GROUP BY A.IVA, B.DESCRIPCION"
                If SQL_QUERY(SQL, "", "") = False Then
                    MsgBox("NO SE HA PODIDO ACTUALIZAR LOS CAMPOS EN LA TABLA TEMPORAL DE IMPRESION")
                End If

                ' Runs only when the delete worked. If the insert failed, the grid reads back an
                ' empty table.
                CARGAR_GRID_IVA()

            End If

        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Reads back the rows that CARGAR_TOTALES has just inserted, ordered by TIPO_IVA. Any error is
    ''' swallowed and leaves the grid empty with its headers shown.
    ''' </summary>
    Private Sub CARGAR_GRID_IVA()

        GRID_IVA.Rows.Clear()
        GRID_IVA.ColumnHeadersVisible = True

        Try
            Dim SQL As String = ""

            SQL = "SELECT * FROM TMP_FACTURAS_IVA WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY TIPO_IVA"

            Dim WS_ZALVORIO As New SoldaVioWs.Services
            WS_ZALVORIO.Url = STR_SERVIDOR + "/Services.asmx"
            Dim _DataTable As New DataTable
            Dim _DataReader As DataTableReader
            _DataTable = WS_ZALVORIO.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)
            _DataReader = _DataTable.CreateDataReader

            While _DataReader.Read

                ' TOTAL is added unformatted, unlike the amounts in the group grid, which pass
                ' through STR_FORMATO.
                GRID_IVA.Rows.Add(_DataReader.Item("DESCRIPCION"), _DataReader.Item("TOTAL"))

            End While
            _DataReader.Close()

            WS_ZALVORIO.Dispose()
            WS_ZALVORIO = Nothing

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds the WHERE clause shared through STR_CONDICION. It always starts with WHERE and limits
    ''' rows to the date range and LID_LOGIN, so callers can append further conditions with AND.
    ''' </summary>
    Private Sub CARGAR_CONDICIONES()

        STR_CONDICION = " WHERE (FECHA BETWEEN " & SQL_FORMATO(MV_FECHA_INICIO.Value.ToShortDateString(), 1, 2)
        STR_CONDICION += " AND " & SQL_FORMATO(MV_FECHA_FIN.Value.ToShortDateString(), 1, 2) & ")"
        STR_CONDICION += " AND ID_USUARIO = " & LID_LOGIN

        ' With CHK_FONDO unchecked, opening-balance rows are left out by matching these two exact
        ' description texts.
        If CHK_FONDO.Checked = False Then
            STR_CONDICION += " AND DESCRIPCION <> 'SALDO INICIAL' AND DESCRIPCION <> 'FONDO DE CAJA' "
        End If

        ' Entry or exit is chosen by the TIPO column: 1 for entrada, 2 for salida. With neither
        ' radio checked, both kinds are included.
        If Me.RB_ENTRADA.Checked = True Then
            STR_CONDICION += " AND TIPO = 1"
        ElseIf RB_SALIDA.Checked = True Then
            STR_CONDICION += " AND TIPO = 2"
        End If

        If Me.RD_METALICO.Checked = True Then
            STR_CONDICION += " AND FPAGO = 1"
        ElseIf Me.RD_TARJETA.Checked = True Then
            STR_CONDICION += " AND FPAGO = 2"
        ElseIf Me.RD_VALE.Checked = True Then
            STR_CONDICION += " AND FPAGO = 3"
        ElseIf Me.RD_BANCO.Checked = True Then
            STR_CONDICION += " AND FPAGO = 4"
        ElseIf Me.RD_PAYPAL.Checked = True Then
            STR_CONDICION += " AND FPAGO = 5"
        End If

        ' Every rebuild of the condition also reloads the movement grid, so the grid and the
        ' totals always use the same filter.
        CARGAR_GRID_CAJA()

    End Sub

    ''' <summary>
    ''' Lists each movement matching STR_CONDICION by date and description. It requires
    ''' CARGAR_CONDICIONES to have set the clause first.
    ''' </summary>
    Private Sub CARGAR_GRID_CAJA()

        Dim SQL As String = "SELECT * FROM CS_TOTAL_CAJA " & STR_CONDICION & " ORDER BY FECHA, DESCRIPCION"

        GRID_CAJA.Rows.Clear()
        GRID_CAJA.ColumnHeadersVisible = True

        Try
            Dim WS_ZALVORIO As New SoldaVioWs.Services
            WS_ZALVORIO.Url = STR_SERVIDOR + "/Services.asmx"
            ' DB_DATASET returns bytes that DecompressData turns into a DataSet. Only its first
            ' table is read.
            Dim DATA_CDATASET() As Byte = WS_ZALVORIO.DB_DATASET(SQL, STR_TOKEN, STR_BD)
            Dim _DataSet As DataSet = DecompressData(DATA_CDATASET)
            Dim _DataTable As DataTable = _DataSet.Tables(0)
            Dim _DataReader As DataTableReader = _DataTable.CreateDataReader

            While _DataReader.Read

                ' The ID and ID_TIPO cells are what the double-click handler reads by name to open
                ' the source record, so those column names must stay.
                GRID_CAJA.Rows.Add(_DataReader.Item("ID"), _DataReader.Item("ID_TIPO"), _DataReader.Item("FECHA"), _DataReader.Item("DESCRIPCION"), _DataReader.Item("TOTAL"), _DataReader.Item("TIPO_MONEDA"))

            End While
            _DataReader.Close()

            WS_ZALVORIO.Dispose()
            WS_ZALVORIO = Nothing

        Catch ex As Exception
        End Try

    End Sub

    Private Sub ImprimirTicketToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirTicketToolStripMenuItem.Click

        ' Printing is refused when the shown total parses to zero, which includes the blank total
        ' left by a failed search.
        If DBL_FILTRO(TXT_TOTAL.Text) = 0 Then
            MsgBox("La caja seleccionada no puede valer 0")
        Else
            IMPRIMIR_TICKET("ARQUEO_CAJA", 0)
        End If


    End Sub

    Private Sub ImprimirA4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirA4ToolStripMenuItem.Click

        If DBL_FILTRO(TXT_TOTAL.Text) = 0 Then
            MsgBox("La caja seleccionada no puede valer 0")
        Else
            Dim SQLWhere As String
            ' A date-time range from 00:00:00 on the start day to 23:59:59 on the end day, with
            ' month and day padded to two digits, so month 3 is written as 03.
            SQLWhere = "{CS_REPORT_TOTAL_CAJA.FECHA} in DateTime (" & MV_FECHA_INICIO.Value.Year.ToString() & ", " & MV_FECHA_INICIO.Value.Month.ToString().PadLeft(2, "0"c) & ", " & MV_FECHA_INICIO.Value.Day.ToString.PadLeft(2, "0"c)
            SQLWhere = SQLWhere & ", 00, 00, 00) to DateTime (" & MV_FECHA_FIN.Value.Year.ToString() & ", " & MV_FECHA_FIN.Value.Month.ToString().PadLeft(2, "0"c) & ", " & MV_FECHA_FIN.Value.Day.ToString.PadLeft(2, "0"c)
            SQLWhere = SQLWhere & ", 23, 59, 59) "

            ' The report filter repeats the entrada or salida choice and the fondo exclusion from
            ' the screen. The payment-method radios are not added to this filter.
            If Me.RB_ENTRADA.Checked = True Then
                SQLWhere = SQLWhere & " AND {CS_REPORT_TOTAL_CAJA.TIPO} = 1 "
            ElseIf Me.RB_SALIDA.Checked = True Then
                SQLWhere = SQLWhere & " AND {CS_REPORT_TOTAL_CAJA.TIPO} = 2 "
            End If

            If CHK_FONDO.Checked = False Then
                SQLWhere = SQLWhere & " AND {CS_REPORT_TOTAL_CAJA.DESCRIPCION} <> 'SALDO INICIAL' AND {CS_REPORT_TOTAL_CAJA.DESCRIPCION} <> 'FONDO DE CAJA' "
            End If

            FRM_REPORTS.Ficha("CAJA ARQUEO.RPT", SQLWhere)
        End If

    End Sub

    ''' <summary>
    ''' Opens the record behind the double-clicked row, chosen by its ID_TIPO. Rows with an ID of 0
    ''' or less, and unknown types, do nothing. Errors are swallowed.
    ''' </summary>
    Private Sub GRID_CAJA_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_CAJA.DoubleClick

        Try

            ' An empty grid has no CurrentRow, so the handler stops before reading cells.
            If GRID_CAJA.Rows.Count < 1 Then
                Exit Sub
            End If

            Dim LNG_ID As Long = LNG_FILTRO(GRID_CAJA.CurrentRow.Cells("ID").Value)
            Dim LNG_ID_TIPO As Long = LNG_FILTRO(GRID_CAJA.CurrentRow.Cells("ID_TIPO").Value)

            If LNG_ID > 0 Then
                Select Case LNG_ID_TIPO
                    Case 1
                        FRM_FACTURAS_DETALLE.Ficha(1, LNG_ID)
                    Case 2
                        FRM_GASTOS_DETALLE.Ficha(1, LNG_ID, 0, False)
                    Case 3
                        ' For type 3, the row ID is a TBL_GASTOS record whose IMPAGO column gives
                        ' the record to open. When LID_ACTIVIDAD is 3, the optica detail form is
                        ' used.
                        Dim LNG_IMPAGO As Long = LNG_SCALAR("SELECT IMPAGO FROM TBL_GASTOS WHERE ID = " & LNG_ID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                        Select Case LID_ACTIVIDAD
                            Case 3 ' OPTICA
                                FRM_IMPAGADOS_DETALLE_OPTICA.Ficha(1, LNG_IMPAGO)
                            Case Else
                                FRM_IMPAGADOS_DETALLE.Ficha(1, LNG_IMPAGO)
                        End Select
                    Case 4
                        ' For type 4, two lookups are needed: the gasto gives the bono, and the
                        ' bono gives the client that FRM_CLIENTES_BONOS expects together with the
                        ' bono ID.
                        Dim LNG_BONO As Long = LNG_SCALAR("SELECT BONO FROM TBL_GASTOS WHERE ID = " & LNG_ID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                        Dim LNG_ID_CLIENTE As Long = LNG_SCALAR("SELECT ID_CLIENTE FROM TBL_CLIENTES_BONOS WHERE ID = " & LNG_BONO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                        FRM_CLIENTES_BONOS.Ficha(1, LNG_ID_CLIENTE, LNG_BONO)
                End Select

            End If

        Catch ex As Exception
        End Try


    End Sub

    Private Sub CMD_VIDEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VIDEO.Click

        Try
            ' Starting a process with a web address as the file name hands it to the shell's
            ' default handler. Any failure is swallowed.
            Dim PROCESS As New Process()
            PROCESS.StartInfo.FileName = "https://youtu.be/1XmKQmVoMfU"
            PROCESS.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            PROCESS.Start()
        Catch ex As Exception

        End Try

    End Sub

End Class
