''' <summary>
''' Lists the logged-in user's debt records from CS_DEUDAS_RESUMEN in GRID_GASTOS and sums the
''' listed rows into the summary text boxes. Rows can be filtered by completion state, by
''' client-name search, or by the month and year combos. Load checks permissions, fills the combos,
''' does one grid load, and only then sets BOOL_CARGADO, so combo change events reload the grid only
''' after setup. Every filter handler and every detail-form close calls LLENAR_GRID_GASTOS, which
''' rebuilds SQL_FORM, fetches through the web service and recomputes the totals. CMD_FACTURAS turns
''' the selected rows into tickets through GUARDAR_FACTURA, which writes the header, then the
''' totals, then the lines, and deletes the header if reading the lines or inserting the totals
''' fails.
''' </summary>
Public Class FRM_IMPAGADOS
    ''' <summary>
    ''' Completion filter read by LLENAR_GRID_GASTOS: 0 adds no condition, 1 keeps COMPLETADO = 1
    ''' and 2 keeps COMPLETADO = 0. The three menu handlers set it.
    ''' </summary>
    Dim INT_HISTORICO As Integer = 0
    ''' <summary>
    ''' Rebuilt from scratch on every LLENAR_GRID_GASTOS call, so it always holds the last query
    ''' sent.
    ''' </summary>
    Dim SQL_FORM As String
    'FILTROS PARA LOS DESPLEGABLES
    Dim BOOL_CARGADO As Boolean = False 'ESTA VARIABLE SE USA PARA CONTROLAR QUE NO SE DISPARE EL EVENTO DE CARGAR COSAS EN EL GRID CUANDO SE ESTAN HACIENDO FILTRADOS
    Private Sub FRM_IMPAGADOS_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Runs on every resize and forces the form borderless; the check skips the assignment when
        ' the style is already None.
        If FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        ' Activity 3 opens the optical detail form and every other value opens the general one.
        ' Here Ficha gets 2 and ID 0, while the double-click handler passes 1 and the row's ID.
        Select Case LID_ACTIVIDAD
            Case 3
                FRM_IMPAGADOS_DETALLE_OPTICA.Ficha(2, 0)
            Case Else
                FRM_IMPAGADOS_DETALLE.Ficha(2, 0)
        End Select
        ' The detail form is opened before this line runs, so the reload shows its changes and
        ' keeps the current search text.
        LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
        TXT_BUSCAR.Focus()
    End Sub
    Private Sub FRM_IMPAGADOS_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim STR_SQL As String = ""
        ASIGNAR_COLOR_FORM(Me)
        ' Without the DEUDAS permission the form is disposed before the combos are filled, and
        ' BOOL_CARGADO never becomes True.
        If Not BLN_SEG(INT_BLNSEG.DEUDAS) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' Read-only access disables creating debts and converting them to tickets, but
        ' double-click still opens the detail form.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then '27: ACCEDER A SOLO LECTURA
            CMD_NUEVO.Enabled = False
            CMD_FACTURAS.Enabled = False
        End If
        STR_SQL = "SELECT 0 AS ID, 'TODOS' AS MES FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN & " UNION SELECT * FROM TBL_AUX_MESES"
        LLENAR_COMBO(CMB_MES, STR_SQL, "MES", "ID")

        STR_SQL = "SELECT DISTINCT 0 AS ID, 'TODOS' AS AÑO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        STR_SQL &= " UNION SELECT DISTINCT YEAR(FECHA_IMPAGO), CAST(YEAR(FECHA_IMPAGO) AS NVARCHAR) FROM TBL_DEUDAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_SQL &= " UNION SELECT YEAR(CURRENT_TIMESTAMP), CAST(YEAR(CURRENT_TIMESTAMP) AS NVARCHAR) FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        LLENAR_COMBO(CMB_AÑO, STR_SQL, "AÑO", "ID")

        ' Setting SelectedValue raises SelectedValueChanged, but BOOL_CARGADO is still False, so
        ' the handler exits. The grid is loaded exactly once, by the explicit call below.
        CMB_MES.SelectedValue = Today.Month
        CMB_AÑO.SelectedValue = Today.Year
        LLENAR_GRID_GASTOS()
        TXT_BUSCAR.Focus()

        ' Set last, so the combo and button handlers stay inert during setup and after a
        ' denied-access exit.
        BOOL_CARGADO = True
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If Not BOOL_CARGADO Then Exit Sub
        CMB_MES.SelectedValue = 0
        CMB_AÑO.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Shared by both combos, so changing either one reloads with the current search text.
    ''' </summary>
    Private Sub CMB_MES_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles CMB_MES.SelectedValueChanged, CMB_AÑO.SelectedValueChanged
        If Not BOOL_CARGADO Then Exit Sub
        LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
    End Sub
    ''' <summary>
    ''' Builds the query from INT_HISTORICO, the search text or the combos, and the sort order. It
    ''' then refills the grid and recomputes the five totals from whatever rows ended up in the
    ''' grid.
    ''' </summary>
    Private Sub LLENAR_GRID_GASTOS(Optional STR_BUSQUEDA As String = "")
        Dim WS As SoldaVioWs.Services
        Dim DT As DataTable
        Dim DR As DataTableReader
        Dim DBL_FA As Double, DBL_PA As Double, DBL_PE As Double, DBL_IM As Double
        Dim DBL_PENDIENTE As Double


        ' Every query is limited to the logged-in user's rows before any optional filter is added.
        SQL_FORM = "SELECT * FROM CS_DEUDAS_RESUMEN A WHERE ID_USUARIO = " & LID_LOGIN
        '************************************************************************************************************************************
        'VISUALIZACION DE PENDIENTES, COMPLETADOS O TODOS
        '************************************************************************************************************************************
        Select Case INT_HISTORICO
            Case 0
                'MOSTRAR TODO, NO HACE FALTA NADA
            Case 1
                SQL_FORM &= " AND COMPLETADO = 1 " 'MOSTRAR COMPLETOS
            Case 2
                SQL_FORM &= " AND COMPLETADO = 0 " 'MOSTRAR PENDIENTES
        End Select
        '************************************************************************************************************************************
        'SI LA BUSQUEDA ES POR EL NOMBRE DEL CLIENTE, OMITE APLICAR LOS DESPLEGABLES, EN CASO CONTRARIO DEBE APLICAR MES Y/O AÑO
        '************************************************************************************************************************************
        If STR_BUSQUEDA <> "" Then
            ' A non-empty search ignores month and year. Single quotes are doubled so the text
            ' stays inside the literal; for example, O'Neil becomes '%O''Neil%'.
            SQL_FORM &= " AND NOMBRE LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%'"
        Else
            If COMBO_FORMATO(CMB_MES) > 0 Then SQL_FORM &= " AND MONTH(A.FECHA) = " & COMBO_FORMATO(CMB_MES)
            If COMBO_FORMATO(CMB_AÑO) > 0 Then SQL_FORM &= " AND YEAR(A.FECHA) = " & COMBO_FORMATO(CMB_AÑO)
        End If
        '************************************************************************************************************************************
        SQL_FORM &= " ORDER BY A.FECHA DESC, A.ID DESC "
        ' Rows are cleared before fetching, so a failed request leaves the grid empty or partly
        ' filled.
        GRID_GASTOS.Rows.Clear()
        Try
            WS = New SoldaVioWs.Services
            ' The service address is rebuilt from STR_SERVIDOR on every load.
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            DT = WS.DB_DATATABLE(SQL_FORM, STR_TOKEN, STR_BD)
            DR = DT.CreateDataReader
            Do While DR.Read
                ' The cell order is relied on elsewhere. Cell 0 is ID (ticket conversion), 6–8 are
                ' IMPORTE, PAGADO and PENDIENTE (totals), 12 is T (totals and yellow) and 13 is F
                ' (green). The flag columns go through CBool on their string form.
                GRID_GASTOS.Rows.Add(STR_FORMATO(DR.Item("ID").ToString, 7, 2), _
                                     STR_FORMATO(DR.Item("CODIGO").ToString, 6, 2), _
                                     STR_FORMATO(DR.Item("FECHA").ToString, 1, 2), _
                                     STR_FORMATO(DR.Item("NOMBRE").ToString, 6, 2), _
                                     STR_FORMATO(DR.Item("CONCEPTO").ToString, 6, 2), _
                                     STR_FORMATO(DR.Item("TIPO").ToString, 6, 2), _
                                     STR_FORMATO(DR.Item("IMPORTE").ToString, 3, 2), _
                                     STR_FORMATO(DR.Item("PAGADO").ToString, 3, 2), _
                                     STR_FORMATO(DR.Item("PENDIENTE").ToString, 3, 2), _
                                     CBool(DR.Item("RECIBIDO").ToString), _
                                     CBool(DR.Item("ENTREGADO").ToString), _
                                     CBool(DR.Item("COMPLETADO").ToString), _
                                     CBool(DR.Item("T").ToString), _
                                     CBool(DR.Item("F").ToString))
            Loop
            ' Reached only when every row was read; after an exception the reader and service are
            ' left to the Catch path.
            DR.Close()
            WS.Dispose()
            WS = Nothing
        Catch ex As Exception
            ' Execution continues after the message, so the totals below cover only the rows that
            ' were added.
            MsgBox("ERROR CARGANDO LOS DATOS DEL LISTADO, LOS TOTALES PUEDEN ESTAR INCOMPLETOS ..." & vbCrLf & ex.Message, vbExclamation)
        End Try
        'VOY A RELLENAR LAS CELDAS DE LAS KPIS DEL FACTURADO Y LO PENDIENTE
        DBL_FA = 0
        DBL_PA = 0
        DBL_PE = 0
        DBL_IM = 0
        DBL_PENDIENTE = 0
        ' Example row: IMPORTE 100, PAGADO 40, PENDIENTE 60, T true adds 60, 40, 100 and 100 to
        ' PE, PA, IM and FA. With T false, the 100 goes to DBL_PENDIENTE instead of FA.
        For fila As Integer = 0 To GRID_GASTOS.RowCount - 1
            DBL_PE += DBL_FILTRO(GRID_GASTOS.Item(8, fila).Value) 'TOTAL PENDIENTE
            DBL_PA += DBL_FILTRO(GRID_GASTOS.Item(7, fila).Value) 'TOTAL PAGADO
            DBL_IM += DBL_FILTRO(GRID_GASTOS.Item(6, fila).Value) 'TOTAL IMPORTE
            ' Column 12 (T) splits each IMPORTE between the TXT_FACTURADO and TXT_POR_FACTURAR
            ' totals.
            If CBool(GRID_GASTOS.Item(12, fila).Value) Then
                DBL_FA += DBL_FILTRO(GRID_GASTOS.Item(6, fila).Value)
            Else
                DBL_PENDIENTE += DBL_FILTRO(GRID_GASTOS.Item(6, fila).Value)
            End If
        Next fila
        ' Uses the same STR_FORMATO mode 3 as the grid's amount columns.
        TXT_PENDIENTE.Text = STR_FORMATO(DBL_PE.ToString, 3, 2)
        TXT_PAGADO.Text = STR_FORMATO(DBL_PA.ToString, 3, 2)
        TXT_TOTAL.Text = STR_FORMATO(DBL_IM.ToString, 3, 2)
        TXT_FACTURADO.Text = STR_FORMATO(DBL_FA.ToString, 3, 2)
        TXT_POR_FACTURAR.Text = STR_FORMATO(DBL_PENDIENTE.ToString, 3, 2)
    End Sub
    Private Sub GRID_GASTOS_DoubleClick(sender As Object, e As System.EventArgs) Handles GRID_GASTOS.DoubleClick
        Try
            If GRID_GASTOS.Rows.Count < 1 Then Exit Sub
            ' The row index and scroll offset are saved first, because the reload clears and
            ' refills the rows.
            Dim LIN As Long = GRID_GASTOS.CurrentRow.Index
            Dim SCR As Integer = GRID_GASTOS.FirstDisplayedScrollingRowIndex
            Select Case LID_ACTIVIDAD
                Case 3
                    ' The ID cell of the current row identifies the record for the detail form.
                    FRM_IMPAGADOS_DETALLE_OPTICA.Ficha(1, GRID_GASTOS.CurrentRow.Cells.Item("ID").Value)
                Case Else
                    FRM_IMPAGADOS_DETALLE.Ficha(1, GRID_GASTOS.CurrentRow.Cells.Item("ID").Value)
            End Select
            LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
            ' Clears the selection the reload leaves on the first row, then restores the scroll
            ' and the saved row. If the new list is shorter, Rows(LIN) throws and the empty Catch
            ' ends the handler silently.
            GRID_GASTOS.Rows(0).Selected = False
            GRID_GASTOS.FirstDisplayedScrollingRowIndex = SCR
            GRID_GASTOS.Rows(LIN).Selected = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GRID_GASTOS_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_GASTOS.CellFormatting
        Try
            ' Yellow for T (column 12), then green for F (column 13), so F wins when both are set.
            ' Any exception while reading the cells is swallowed and the default colour stays.
            If CBool(GRID_GASTOS.Item(12, e.RowIndex).Value) Then
                e.CellStyle.BackColor = Color.Yellow
            End If
            If CBool(GRID_GASTOS.Item(13, e.RowIndex).Value) Then
                e.CellStyle.BackColor = Color.LightGreen
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        'VUELVO A CARGAR EL GRID, PERO LE PIDO QUE FILTRE POR EL TEXTO INTRODUCIDO
        Try
            ' Loops while pumping messages until the DateAdd deadline after the keystroke passes,
            ' then reloads with the text as it is by then. DoEvents can run nested TextChanged
            ' calls, each of which waits and reloads too.
            Dim Inicio As DateTime = Now 'Capturamos el tiempo en ese instante
            While (DateAdd(DateInterval.Second, 1.5, Inicio) > Now) 'Mientras que no transcurran los segundos deseados
                Application.DoEvents() 'Seguimos permitiendo que se ejecuten posibles eventos del formulario
            End While
            LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Also bound to CMD_HISTORICO.ButtonClick, so clicking the main part of the button shows all
    ''' records.
    ''' </summary>
    Private Sub TodoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TodoToolStripMenuItem.Click, CMD_HISTORICO.ButtonClick
        INT_HISTORICO = 0
        LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub CompletadoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CompletadoToolStripMenuItem.Click
        ' Completed only; the search text and combos still apply.
        INT_HISTORICO = 1
        LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub PendienteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PendienteToolStripMenuItem.Click
        ' Pending only; the search text and combos still apply.
        INT_HISTORICO = 2
        LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub CMD_FACTURAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_FACTURAS.Click
        Dim DR As System.Windows.Forms.DataGridViewSelectedRowCollection
        Dim NUM As Long
        Dim SEL As Long
        Dim ARR() As Long
        Dim I As Integer
        ' Only an empty grid is rejected. If rows exist but none are selected, SEL is 0, ARR
        ' becomes an empty array, and the success message still follows the confirmation.
        If GRID_GASTOS.Rows.Count = 0 Then
            MsgBox("SELECCIONE LOS ENCARGOS QUE DESEE PASAR A TICKET")
            Exit Sub
        End If

        SEL = GRID_GASTOS.SelectedRows.Count
        DR = GRID_GASTOS.SelectedRows
        NUM = 0
        ReDim ARR(SEL - 1)
        I = 0
        If MsgBox("SE HAN ENCONTRADO " & SEL & " ENCARGOS PARA PASAR A TICKET, ¿ESTA COMPLETAMENTE SEGURO DE CONTINUAR?", vbYesNo) <> vbYes Then
            Exit Sub
        End If

        'COGEMOS LOS ID DE LOS ENCARGOS SELECCIONADO EN EL GRID
        For Each fila As DataGridViewRow In DR
            ' Column 0 holds the debt ID, and only positive values are stored.
            NUM = LNG_FILTRO(fila.Cells(0).Value)
            If NUM > 0 Then
                ARR(I) = NUM
                I += 1
            End If
        Next
        'AHORA TENEMOS TODAS LAS IDS EN UN ARRAY, POR LO QUE LO ORDENAMOS DE FORMA ASC
        Array.Sort(ARR)
        'Y PASAMOS A GUARDAR CADA UNO DE ELLOS
        For Each ID As Long In ARR
            ' Stops at the first failure, and tickets already created for earlier IDs stay in
            ' place.
            If Not GUARDAR_FACTURA(ID) Then
                MsgBox("ERROR EN EL PROCESO DE TRASPASO A TICKETS")
                Exit Sub
            End If
        Next
        MsgBox("PROCESO FINALIZADO CORRECTAMENTE")
        ' Reloads so the list shows the converted debts' current state.
        LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
    End Sub
    ''' <summary>
    ''' Creates one ticket from a debt: a header in TBL_FACTURAS_CABECERAS, a totals row in
    ''' TBL_FACTURAS_TOTALES and copied lines in TBL_FACTURAS_LINEAS. It returns False on the first
    ''' failing step.
    ''' </summary>
    Private Function GUARDAR_FACTURA(LID_ENCARGO As Long) As Boolean
        'ESTA FUNCION CREAR EL TICKET SOBRE LA BASE DEL ENCARGO QUE SE LE PASA COMO ARGUMENTO
        Dim STR_SQL As String = ""
        Dim LNG_ID As Long
        Dim STR_NUMERO As String
        Dim STR_FECHA As String
        Dim LNG_CLIENTE As Long
        Dim LNG_FPAGO As Long
        Dim I As Integer
        Dim LNG_COBRADO As Long
        Dim DBL_PRECIO As Double
        Dim DBL_SUMA As Double
        Dim DBL_DESCUENTO As Double
        Dim DBL_DTO_CLIENTE As Double
        Dim DBL_BASE_IMP As Double
        Dim DBL_BASE_LINEA As Double
        Dim DBL_IVA As Double
        Dim DBL_TOTAL As Double

        ' The INSERT below supplies no ID, yet LNG_ID is used as ID_FACTURA for the totals and
        ' lines and in the cleanup DELETE. It must therefore equal the ID the new header receives.
        LNG_ID = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")
        ' Numbering comes only from non-deleted tickets and is zero-padded to 8 characters; for
        ' example, 123 becomes 00000123.
        STR_NUMERO = OBTENER_ID("(SELECT * FROM CS_FACTURAS_TICKET WHERE ELIMINADO = 0) AS A", "NUMERO").ToString.PadLeft(8, "0"c)

        'FECHA DEL TICKET ES LA DEL ULTIMO PAGO HECHO
        STR_SQL = "SELECT MAX(FECHA) FROM TBL_GASTOS WHERE IMPAGO = " & LID_ENCARGO & " AND ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        ' The ticket date is the latest non-deleted payment in TBL_GASTOS linked to this debt
        ' through IMPAGO.
        STR_FECHA = STR_SCALAR(STR_SQL, "", "")

        'CON ESTO YA PODEMOS TENER EL NÚMERO DEL TICKET
        'VOY A LLENAR LA TABLA DE CABECERAS
        STR_SQL = "SELECT ID_CLIENTE FROM TBL_DEUDAS WHERE ID = " & LID_ENCARGO & " AND ID_USUARIO = " & LID_LOGIN
        LNG_CLIENTE = LNG_SCALAR(STR_SQL, "", "")

        ' Payment method defaults to 1. The loop checks methods 1 to 3 and keeps the highest one
        ' with a positive payment; for example, payments by 1 and 3 give 3.
        LNG_FPAGO = 1
        For I = 1 To 3
            STR_SQL = "SELECT COUNT(*) FROM TBL_GASTOS WHERE IMPORTE > 0 AND FPAGO = " & I & " AND IMPAGO = " & LID_ENCARGO & " AND ID_USUARIO = " & LID_LOGIN
            LNG_COBRADO = LNG_SCALAR(STR_SQL, "", "")
            If LNG_COBRADO > 0 Then
                LNG_FPAGO = I
            End If
        Next

        STR_SQL = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
        STR_SQL &= " VALUES (" & LID_LOGIN & ","
        STR_SQL &= SQL_FORMATO(STR_NUMERO, 6, 2) & ","
        STR_SQL &= SQL_FORMATO(STR_FECHA, 1, 2) & ","
        STR_SQL &= SQL_FORMATO(Now.ToShortTimeString, 5, 2) & ","
        ' TIPO is fixed at 2, and DEUDA links the ticket back to the debt.
        STR_SQL &= LNG_CLIENTE & ",2," & LNG_FPAGO & "," & LID_ENCARGO & ",0)"
        ' A failed header insert writes nothing, so there is nothing to undo.
        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL TICKET ...", vbExclamation)
            Return False
        End If


        'AHORA CALCULAMOS LOS DISTINTOS VALORES DE LAS CASILLAS A GUARDAR EN LA TABLA DE TOTALES
        DBL_SUMA = 0
        DBL_PRECIO = 0
        DBL_BASE_IMP = 0
        DBL_BASE_LINEA = 0
        DBL_IVA = 0
        DBL_DESCUENTO = 0
        DBL_DTO_CLIENTE = 0
        DBL_TOTAL = 0
        Try
            'RECORREMOS LAS LINEAS DEL ENCARGO PARA CALCULAR LOS TOTALES DE CADA COLUMNA
            STR_SQL = "SELECT * FROM TBL_DEUDAS_LINEAS WHERE ELIMINADO = 0 AND ID_DEUDA = " & LID_ENCARGO & " AND ID_USUARIO = " & LID_LOGIN
            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DR As DataTableReader = DT.CreateDataReader
            Dim DBL_TIPO_IVA As Double
            While DR.Read
                ' The VAT rate is looked up for each line from the line's IVA id.
                DBL_TIPO_IVA = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LNG_FILTRO(DR.Item("IVA").ToString) & " AND ID_USUARIO = " & LID_LOGIN)
                'SUMA = PRECIO * CANTIDAD, SUMAMOS
                DBL_PRECIO = CLng(DR.Item("CANTIDAD").ToString) * CDbl(DR.Item("PRECIO").ToString)
                DBL_SUMA += DBL_PRECIO
                'DESCUENTO = VALOR DTO % NUMERICO, SUMAMOS
                DBL_DESCUENTO = DBL_PRECIO * DBL_FILTRO(DR.Item("DESCUENTO").ToString) / 100
                DBL_DTO_CLIENTE += DBL_DESCUENTO
                'BASE IMPONIBLE = (PRECIO - DESCUENTO) SIN IVA, SUMAMOS
                DBL_BASE_LINEA = (DBL_PRECIO - DBL_DESCUENTO) * 100 / (DBL_TIPO_IVA + 100)
                DBL_BASE_IMP += DBL_BASE_LINEA
            End While
            DR.Close()
            WS.Dispose()
            WS = Nothing
        Catch ex As Exception
            MsgBox("ERROR LEYENDO LAS LINEAS DEL ENCARGO ..." & vbCrLf & ex.Message, vbExclamation)
            ' Removes the header already inserted, so a failed read leaves no ticket without
            ' totals.
            SQL_QUERY("DELETE FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LNG_ID & " AND DEUDA = " & LID_ENCARGO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            Return False
        End Try

        'AHORA HAY QUE CALCULAR LAS DOS CELDAS DE ABAJO
        '1: TOTAL = SUMA - DTO.
        '2: IVA = TOTAL - BASE IMP 
        DBL_IVA = DBL_SUMA - DBL_DTO_CLIENTE - DBL_BASE_IMP
        DBL_TOTAL = DBL_SUMA - DBL_DTO_CLIENTE

        STR_SQL = "INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        STR_SQL &= " VALUES (" & LID_LOGIN & "," & LNG_ID & ","
        STR_SQL &= SQL_FORMATO(DBL_SUMA.ToString, 2, 2) & ","
        STR_SQL &= SQL_FORMATO(DBL_DTO_CLIENTE.ToString, 2, 2) & ","
        STR_SQL &= SQL_FORMATO(DBL_BASE_IMP.ToString, 2, 2) & ","
        STR_SQL &= SQL_FORMATO(DBL_IVA.ToString, 2, 2) & ","
        STR_SQL &= SQL_FORMATO(DBL_TOTAL.ToString, 2, 2) & ")"
        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL TICKET ...", vbExclamation)
            ' Same header cleanup as for a failed read; no totals row exists at this point.
            SQL_QUERY("DELETE FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LNG_ID & " AND DEUDA = " & LID_ENCARGO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            Return False
        End If


        'COPIAMOS LOS DATOS DE LAS LINEAS DEL ENCARGO A LAS LINEAS DEL TICKET
        STR_SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
        STR_SQL &= " SELECT ID_USUARIO, " & LNG_ID & ","
        STR_SQL &= "ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO "
        STR_SQL &= " FROM TBL_DEUDAS_LINEAS WHERE ID_DEUDA = " & LID_ENCARGO
        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL TICKET ...", vbExclamation)
            ' The header and totals rows written earlier are kept when this copy fails.
            Return False
        End If
        Return True
    End Function

    Private Sub CMD_VIDEO_Click(sender As System.Object, e As System.EventArgs) Handles CMD_VIDEO.Click
        Try
            ' Opens the link through the shell's default handler; any failure is ignored.
            Dim p As New Process()
            p.StartInfo.FileName = "https://youtu.be/JrnZ58X5rH8"
            p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            p.Start()
        Catch ex As Exception

        End Try
    End Sub
End Class
