''' <summary>
''' Business analysis: month by month for the chosen year, what was sold (tickets and invoices of
''' CS_REPORT_FACTURAS_RESUMEN), spent (expenses of TBL_GASTOS) and fell due to suppliers
''' (instalments of CS_REPORT_VENCIMIENTOS), and what remains; the year's remainder in TXT_IMPORTE.
''' </summary>
Public Class FRM_INFORMES_EMPRESARIALES
    ''' <summary>
    ''' Stays False until Load has filled the combos and the grid, so the SelectedValueChanged
    ''' handlers do not reload while the combos are being set up.
    ''' </summary>
    Private BOOL_CARGADO As Boolean = False

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_INFORMES_EMPRESARIALES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*****************************************************************
        ' COMPROBAMOS SI TENEMOS ACCESO AL ANALISIS DE NEGOCIO
        '*****************************************************************
        ASIGNAR_COLOR_FORM(Me)
        If Not BLN_SEG(INT_BLNSEG.ANALISIS) Then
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
        STR_QUERY &= " UNION SELECT DISTINCT YEAR(FECHA), CAST(YEAR(FECHA) AS NVARCHAR) FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID_USUARIO = " & LID_LOGIN
        STR_QUERY &= " UNION SELECT DISTINCT YEAR(FECHA), CAST(YEAR(FECHA) AS NVARCHAR) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_QUERY &= " UNION SELECT YEAR(CURRENT_TIMESTAMP), CAST(YEAR(CURRENT_TIMESTAMP) AS NVARCHAR) FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        LLENAR_COMBO(CMB_AÑO, STR_QUERY, "AÑO", "ID")
        ' The whole year, month by month.
        CMB_MES.SelectedValue = 0
        CMB_AÑO.SelectedValue = Today.Year

        LLENAR_GRID_INFORMES()
        BOOL_CARGADO = True
    End Sub

    Private Sub CMB_MES_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_MES.SelectedValueChanged, CMB_AÑO.SelectedValueChanged
        If Not BOOL_CARGADO Then Exit Sub
        LLENAR_GRID_INFORMES()
    End Sub

    Private Sub LLENAR_GRID_INFORMES()
        Dim STR_AÑO As String = ""
        Dim STR_AÑO_VTO As String = ""
        If COMBO_FORMATO(CMB_AÑO) > 0 Then
            STR_AÑO = " AND YEAR(FECHA) = " & COMBO_FORMATO(CMB_AÑO)
            STR_AÑO_VTO = " AND YEAR(FECHA_VTO) = " & COMBO_FORMATO(CMB_AÑO)
        End If

        ' An invoice made from a ticket (TIPO 1 with ID_TICKET) repeats that ticket's sale, so
        ' only invoices made on their own are added to the tickets. Expenses are TIPO 2 of
        ' TBL_GASTOS; supplier instalments count in the month they fall due.
        Dim STR_QUERY As String = ""
        STR_QUERY = "SELECT M.ID, M.MES, ISNULL(V.TOTAL, 0) AS VENTAS, ISNULL(G.TOTAL, 0) AS GASTOS, ISNULL(P.TOTAL, 0) AS PROVEEDORES, "
        STR_QUERY &= " ISNULL(V.TOTAL, 0) - ISNULL(G.TOTAL, 0) - ISNULL(P.TOTAL, 0) AS DIFERENCIA "
        STR_QUERY &= " FROM TBL_AUX_MESES M "
        STR_QUERY &= " LEFT JOIN (SELECT MONTH(FECHA) AS MES, SUM(TOTAL) AS TOTAL FROM CS_REPORT_FACTURAS_RESUMEN WHERE (TIPO = 2 OR ISNULL(ID_TICKET, 0) = 0) AND ID_USUARIO = " & LID_LOGIN & STR_AÑO & " GROUP BY MONTH(FECHA)) V ON M.ID = V.MES "
        STR_QUERY &= " LEFT JOIN (SELECT MONTH(FECHA) AS MES, SUM(IMPORTE) AS TOTAL FROM TBL_GASTOS WHERE ELIMINADO = 0 AND TIPO = 2 AND ID_USUARIO = " & LID_LOGIN & STR_AÑO & " GROUP BY MONTH(FECHA)) G ON M.ID = G.MES "
        STR_QUERY &= " LEFT JOIN (SELECT MONTH(FECHA_VTO) AS MES, SUM(CUOTA) AS TOTAL FROM CS_REPORT_VENCIMIENTOS WHERE ID_USUARIO = " & LID_LOGIN & STR_AÑO_VTO & " GROUP BY MONTH(FECHA_VTO)) P ON M.ID = P.MES "
        If COMBO_FORMATO(CMB_MES) > 0 Then STR_QUERY &= " WHERE M.ID = " & COMBO_FORMATO(CMB_MES)
        STR_QUERY &= " ORDER BY M.ID"
        LLENAR_GRID(GRID_INFORMES, STR_QUERY, False, "", "")
        ' The name column fits its text rather than filling the grid, so the figures beside it
        ' stay in view.
        If GRID_INFORMES.Columns.Contains("MES") Then GRID_INFORMES.Columns("MES").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        '*************************************************************************
        ' SUMAMOS LA DIFERENCIA DE LOS MESES MOSTRADOS
        '*************************************************************************
        Dim DBL_TOTAL As Double = 0
        For i As Integer = 0 To GRID_INFORMES.RowCount - 1
            DBL_TOTAL += DBL_FILTRO(GRID_INFORMES.Item("DIFERENCIA", i).Value.ToString)
        Next
        TXT_IMPORTE.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
    End Sub
End Class
