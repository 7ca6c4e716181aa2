''' <summary>
''' Lists the logged-in user's non-deleted income and expense rows in a grid, filtered by month and
''' year or by a description search, and narrowed further by a type filter. A box below the grid
''' shows the signed sum of those rows. Load checks access, fills both combos, selects the current
''' month and year, fills the grid, and only then sets BOOL_CARGADO so that later combo changes
''' refresh the grid. Every path that can change what is listed ends by calling LLENAR_GRID_GASTOS
''' with the current search text. Typing restarts a one-second timer whose tick runs a single
''' refresh.
''' </summary>
Public Class FRM_GASTOS
    Dim LID_LOCAL As Long
    ''' <summary>
    ''' Type filter read by LLENAR_GRID_GASTOS: 1 adds no condition, 2 keeps TIPO = 1, and 3 keeps
    ''' TIPO = 2; the three menu handlers set it.
    ''' </summary>
    Dim INT_HISTORICO As Integer = 1
    ''' <summary>
    ''' Stays False while Load fills and presets the combos, so their SelectedValueChanged events do
    ''' not reload the grid before setup is done.
    ''' </summary>
    Dim BOOL_CARGADO As Boolean = False
    ''' <summary>
    ''' Started on each keystroke in TXT_BUSCAR and stopped and disposed in the Disposed handler.
    ''' </summary>
    Dim tmrTimeNew As New Timer

    Private Sub FRM_GASTOS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize forces the border style back to None, so the form cannot regain a border.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub



    Private Sub FRM_GASTOS_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Clears the first row's selection on every paint, so no row shows as highlighted by
        ' default; the RowCount check avoids indexing an empty grid.
        If Me.GRID_GASTOS.RowCount > 0 Then
            Me.GRID_GASTOS.Rows(0).Selected = False
        End If
    End Sub


    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing raises Disposed, where the search timer is stopped.
        Me.Dispose()
    End Sub

    Private Sub FRM_GASTOS_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub

    '*************************************************************************************************************************
    ' •*****•
    '      CREAR NUEVO GASTOS.....CREAR NUEVO GASTOS......CREAR NUEVO GASTOS...CREAR NUEVO GASTOS....CREAR NUEVO GASTOS...  
    ' •*****•
    '*************************************************************************************************************************
    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        Try


            ' The grid is reloaded after Ficha returns so changes show at once; this handler
            ' differs from ToolStripButton1_Click only in the last argument. Any exception is
            ' swallowed.
            FRM_GASTOS_DETALLE.Ficha(2, 0, 0, False)
            LLENAR_GRID_GASTOS(Me.TXT_BUSCAR.Text)
            Me.TXT_BUSCAR.Focus()


        Catch ex As Exception

        End Try


    End Sub

    '*************************************************************************************************************************
    ' •*****•
    '      CARGAR FICHA DE GASTOS......CARGAR FICHA DE GASTOS......CARGAR FICHA DE GASTOS...CARGAR FICHA DE GASTOS...   
    ' •*****•
    '*************************************************************************************************************************

    Private Sub FRM_GASTOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*****************************************************************
        ' COMPROBAMOS SI TENEMOS ACCESO AL APARTADO DE GESTION DE GASTOS
        '*****************************************************************
        ASIGNAR_COLOR_FORM(Me)

        ' Without access the form is disposed inside Load and setup stops, so the timer handler is
        ' never attached.
        If BLN_SEG(INT_BLNSEG.GASTOS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub

        End If

        ' With BLN_SEG(INT_BLNSEG.SOLOLECTURA) set, new entries and the opening balance are blocked. Opening an entry
        ' by double-click still works.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            ToolStripButton1.Enabled = False
            CMD_NUEVO.Enabled = False
        End If

        '****************************************************
        ' CARGAR COMBO DE MESES
        '****************************************************
        Dim STR_COMBO_CONSULTA As String = ""

        STR_COMBO_CONSULTA = "SELECT 0 AS ID, 'TODOS' AS MES FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN & " UNION SELECT * FROM TBL_AUX_MESES"
        LLENAR_COMBO(Me.CMB_MES, STR_COMBO_CONSULTA, "MES", "ID")

        '*******************************************************************
        '           CARGAR EL OTRO COMBO
        '*******************************************************************
        STR_COMBO_CONSULTA = "SELECT DISTINCT 0 AS ID, 'TODOS' AS AÑO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        ' Years come from the user's non-deleted rows, and the next part adds the current year
        ' even when no rows exist; UNION drops duplicates. The ID is the numeric year, matching
        ' the SelectedValue set below.
        STR_COMBO_CONSULTA += " UNION SELECT DISTINCT YEAR(FECHA), CAST(YEAR(FECHA) AS NVARCHAR) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_COMBO_CONSULTA += " UNION SELECT YEAR(CURRENT_TIMESTAMP), CAST(YEAR(CURRENT_TIMESTAMP) AS NVARCHAR) FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        LLENAR_COMBO(Me.CMB_AÑO, STR_COMBO_CONSULTA, "AÑO", "ID")

        '****************************************************
        ' CARGAR LISTADO DE GASTOS REALIZADOS
        '****************************************************
        Me.CMB_MES.SelectedValue = Today.Month
        Me.CMB_AÑO.SelectedValue = Today.Year

        ' Called with no search text, so the month and year just selected apply.
        LLENAR_GRID_GASTOS()
        TXT_BUSCAR.Focus()
        BOOL_CARGADO = True


        tmrTimeNew.Interval = 1000  '1 SEG
        ' The handler is attached here rather than by Handles, so it exists only after a
        ' successful Load.
        AddHandler tmrTimeNew.Tick, AddressOf tmrTimeNew_Tick

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If BOOL_CARGADO = False Then Exit Sub
        ' Each assignment raises the shared combo handler, so the grid reloads twice; the second
        ' load has neither month nor year filter.
        Me.CMB_MES.SelectedValue = 0
        Me.CMB_AÑO.SelectedValue = 0

    End Sub



    '*************************************************************************************************************************
    ' LLENAMOS EL GRID DE GASTOS 
    '*************************************************************************************************************************
    Private Sub CMB_MES_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_AÑO.SelectedValueChanged, CMB_MES.SelectedValueChanged
        ' Shared by both combos; the guard skips the events raised while Load fills them.
        If BOOL_CARGADO = False Then Exit Sub
        '****************************************************
        ' CARGAR LISTADO DE GASTOS REALIZADOS
        '****************************************************
        LLENAR_GRID_GASTOS(Me.TXT_BUSCAR.Text)

    End Sub

    Private Sub LLENAR_GRID_GASTOS(Optional ByVal STR_BUSQUEDA As String = "")
        Dim STR_CONSULTA As String = ""
        Dim DBL_TOTAL As Double

        STR_CONSULTA += " SELECT A.ID, A.FECHA, A.DESCRIPCION, CASE WHEN TIPO=1 THEN 'INGRESO' ELSE 'GASTO' END AS TIPO, "
        ' TOTAL is signed: TIPO 1 keeps the amount and any other type negates it. An income of 100
        ' and an expense of 30 give 100 and -30, and the sum below is 70.
        STR_CONSULTA += " CASE WHEN TIPO=1 THEN IMPORTE ELSE IMPORTE * -1 END AS TOTAL, B.FPAGO, TIPO AS ID_TIPO "
        STR_CONSULTA += " FROM TBL_GASTOS A "
        STR_CONSULTA += " LEFT JOIN TBL_AUX_FPAGO B ON A.FPAGO = B.ID"

        ' Any SELECT change must keep TOTAL at column 4 and ID_TIPO at column 6, because the sum
        ' and CellFormatting read those positions.
        STR_CONSULTA += " WHERE A.ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN

        If STR_BUSQUEDA <> "" Then
            ' A non-empty search replaces the month and year filters. Single quotes are doubled so
            ' that a quote in the text stays inside the LIKE literal.
            STR_CONSULTA += " AND A.DESCRIPCION LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%'"
        Else
            If COMBO_FORMATO(Me.CMB_MES) > 0 Then
                STR_CONSULTA += " AND MONTH(A.FECHA) = " & COMBO_FORMATO(Me.CMB_MES)
            End If

            If COMBO_FORMATO(Me.CMB_AÑO) > 0 Then
                STR_CONSULTA += " AND YEAR(A.FECHA) = " & COMBO_FORMATO(Me.CMB_AÑO)
            End If

        End If

        '****************************************************
        ' SI TENEMOS ALGUNA OPCION ELEGIDA PARA VER MAS ACOTADO
        '****************************************************

        Select Case INT_HISTORICO
            Case Is = 2
                STR_CONSULTA += " AND A.TIPO = 1"
            Case Is = 3
                STR_CONSULTA += " AND A.TIPO = 2"
        End Select

        STR_CONSULTA += " ORDER BY A.FECHA DESC"
        ' Sorted newest first, so after a reload row 0 is the most recent entry.
        LLENAR_GRID(GRID_GASTOS, STR_CONSULTA, True, "", "")

        '*************************************************************************
        ' SUMAMOS LOS INGRESOS Y GASTOS
        '*************************************************************************
        DBL_TOTAL = 0
        For J As Integer = 0 To Me.GRID_GASTOS.RowCount - 1
            ' Sums exactly the rows now listed, so the total follows every active filter and the
            ' search.
            DBL_TOTAL += GRID_GASTOS.Item(4, J).Value

        Next

        Me.TXT_IMPORTE.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)

    End Sub

    Private Sub GRID_GASTOS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_GASTOS.CellFormatting
        '****************************************************
        'HACEMOS METODO PARA GESTIONAR LOS COLORES DE LOS GASTOS
        '****************************************************
        Try
            ' Rows whose ID_TIPO is 2 are drawn in red. Any exception while reading the cell
            ' leaves the default style.
            If GRID_GASTOS.Item(6, e.RowIndex).Value = 2 Then
                e.CellStyle.ForeColor = Color.Red
            End If

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub GRID_GASTOS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_GASTOS.DoubleClick
        Try
            If GRID_GASTOS.Rows.Count < 1 Then Exit Sub
            '******************************************
            ' CAPTURAMOS ESTADOS PREVIO
            '******************************************
            Dim val As Long = Me.GRID_GASTOS.CurrentRow.Index()
            Dim scrollIndex As Integer = Me.GRID_GASTOS.FirstDisplayedScrollingRowIndex
            ' Passes the ID column of the current row to Ficha.
            FRM_GASTOS_DETALLE.Ficha(1, GRID_GASTOS.CurrentRow.Cells("ID").Value, 0, False)
            '******************************************
            ' ACTUALIZAMOS GRID
            '******************************************
            LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
            Me.TXT_BUSCAR.Focus()

            '******************************************
            ' REESTABLECEMOS ESTADOS PREVIO
            '******************************************
            Me.GRID_GASTOS.Rows(0).Selected = False

            ' If the reload returns fewer rows, Rows(val) throws and the Catch ends the handler
            ' without restoring the selection.
            Me.GRID_GASTOS.FirstDisplayedScrollingRowIndex = scrollIndex
            Me.GRID_GASTOS.Rows(val).Selected = True


        Catch ex As Exception

        End Try
    End Sub

    Private Sub tmrTimeNew_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Stopping first makes each pause in typing trigger one refresh, not one per second.
        tmrTimeNew.Stop()

        '************************************
        'ACTUALIZAMOS LISTADO DE GASTOS
        '************************************
        LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)

    End Sub

    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Stop then Start restarts the one-second countdown. Three keystrokes 0.3 s apart give a
        ' single refresh one second after the last one.
        tmrTimeNew.Stop()
        '****************************************************
        ' DESENCADENA LA BUSQUEDA DEL GASTO POR LA DESCRIPCION
        '****************************************************

        tmrTimeNew.Start()

    End Sub

    ''' <summary>
    ''' Also handles the main click on the CMD_TIPO split button, resetting to all types.
    ''' </summary>
    Private Sub TodoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodoToolStripMenuItem.Click, CMD_TIPO.ButtonClick
        INT_HISTORICO = 1
        LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub CompletadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompletadoToolStripMenuItem.Click
        INT_HISTORICO = 2
        LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub PendienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PendienteToolStripMenuItem.Click
        INT_HISTORICO = 3
        LLENAR_GRID_GASTOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            FRM_GASTOS_DETALLE.Ficha(2, 0, 0, True)
            LLENAR_GRID_GASTOS(Me.TXT_BUSCAR.Text)
            Me.TXT_BUSCAR.Focus()


        Catch ex As Exception

        End Try

    End Sub

    Private Sub CMD_VIDEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VIDEO.Click
        Try
            Dim PROC As New Process()
            ' Starting a web address as the file name depends on shell execution to open it. Any
            ' failure is swallowed.
            PROC.StartInfo.FileName = "https://ayuda.example/video/gastos"
            PROC.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            PROC.Start()
        Catch ex As Exception

        End Try

    End Sub


End Class
