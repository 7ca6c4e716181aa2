''' <summary>
''' Employee performance: for the chosen month and year, one row per employee of the diary with the
''' appointments kept (TBL_DIETARIO) and what was billed on their sale lines
''' (CS_REPORT_CONTROL_EMPLEADOS), and the billed total in TXT_IMPORTE.
''' </summary>
Public Class FRM_DIETARIO_FACTURACION
    ''' <summary>
    ''' Stays False until Load has filled the combos and the grid, so the SelectedValueChanged
    ''' handlers do not reload while the combos are being set up.
    ''' </summary>
    Private BOOL_CARGADO As Boolean = False

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_DIETARIO_FACTURACION_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*****************************************************************
        ' COMPROBAMOS SI TENEMOS ACCESO AL RENDIMIENTO DE LOS EMPLEADOS
        '*****************************************************************
        ASIGNAR_COLOR_FORM(Me)
        If Not BLN_SEG(INT_BLNSEG.RENDIMIENTO) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        '****************************************************
        ' CARGAR COMBOS DE MESES Y AÑOS
        '****************************************************
        Dim STR_QUERY As String = ""
        STR_QUERY = "SELECT 0 AS ID, 'TODOS' AS MES FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN & " UNION SELECT * FROM TBL_AUX_MESES"
        LLENAR_COMBO(CMB_MES, STR_QUERY, "MES", "ID")
        STR_QUERY = "SELECT DISTINCT 0 AS ID, 'TODOS' AS AÑO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        STR_QUERY &= " UNION SELECT DISTINCT YEAR(FECHA), CAST(YEAR(FECHA) AS NVARCHAR) FROM TBL_DIETARIO WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_QUERY &= " UNION SELECT DISTINCT YEAR(FECHA), CAST(YEAR(FECHA) AS NVARCHAR) FROM CS_REPORT_CONTROL_EMPLEADOS WHERE ID_USUARIO = " & LID_LOGIN
        STR_QUERY &= " UNION SELECT YEAR(CURRENT_TIMESTAMP), CAST(YEAR(CURRENT_TIMESTAMP) AS NVARCHAR) FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        LLENAR_COMBO(CMB_AÑO, STR_QUERY, "AÑO", "ID")
        CMB_MES.SelectedValue = Today.Month
        CMB_AÑO.SelectedValue = Today.Year

        LLENAR_GRID_EMPLEADOS()
        BOOL_CARGADO = True
    End Sub

    Private Sub CMB_MES_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_MES.SelectedValueChanged, CMB_AÑO.SelectedValueChanged
        If Not BOOL_CARGADO Then Exit Sub
        LLENAR_GRID_EMPLEADOS()
    End Sub

    Private Sub LLENAR_GRID_EMPLEADOS()
        ' The same month and year filter goes into both subqueries; 0 (TODOS) leaves it out.
        Dim STR_PERIODO As String = ""
        If COMBO_FORMATO(CMB_MES) > 0 Then STR_PERIODO &= " AND MONTH(FECHA) = " & COMBO_FORMATO(CMB_MES)
        If COMBO_FORMATO(CMB_AÑO) > 0 Then STR_PERIODO &= " AND YEAR(FECHA) = " & COMBO_FORMATO(CMB_AÑO)

        ' EMPLEADO in the diary and on the sale lines is the employee's CODIGO (1 to 10).
        Dim STR_QUERY As String = ""
        STR_QUERY = "SELECT A.CODIGO AS ID, A.NOMBRE AS EMPLEADO, ISNULL(B.CITAS, 0) AS CITAS, ISNULL(C.TOTAL, 0) AS TOTAL "
        STR_QUERY &= " FROM TBL_DIETARIO_EMPLEADOS A "
        STR_QUERY &= " LEFT JOIN (SELECT EMPLEADO, COUNT(*) AS CITAS FROM TBL_DIETARIO WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & STR_PERIODO & " GROUP BY EMPLEADO) B ON A.CODIGO = B.EMPLEADO "
        STR_QUERY &= " LEFT JOIN (SELECT EMPLEADO, SUM(TOTAL) AS TOTAL FROM CS_REPORT_CONTROL_EMPLEADOS WHERE ID_USUARIO = " & LID_LOGIN & STR_PERIODO & " GROUP BY EMPLEADO) C ON A.CODIGO = C.EMPLEADO "
        STR_QUERY &= " WHERE A.ID_USUARIO = " & LID_LOGIN
        STR_QUERY &= " ORDER BY A.CODIGO"
        LLENAR_GRID(GRID_EMPLEADOS, STR_QUERY, True, "", "")
        ' The name column fits its text rather than filling the grid, so the figures beside it
        ' stay in view.
        If GRID_EMPLEADOS.Columns.Contains("EMPLEADO") Then GRID_EMPLEADOS.Columns("EMPLEADO").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        '*************************************************************************
        ' SUMAMOS LO FACTURADO POR TODOS LOS EMPLEADOS
        '*************************************************************************
        Dim DBL_TOTAL As Double = 0
        For i As Integer = 0 To GRID_EMPLEADOS.RowCount - 1
            DBL_TOTAL += DBL_FILTRO(GRID_EMPLEADOS.Item("TOTAL", i).Value.ToString)
        Next
        TXT_IMPORTE.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
    End Sub
End Class
