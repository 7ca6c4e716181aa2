' Routes the main window's menu, split-button and toolbar clicks to the program's other screens
' and reports. Plain entries either open a form modally with ShowDialog or pass it to
' CARGAR_PANTALLA with both flags False, and the diary button calls FRM_DIETARIO.Ficha instead.
' The two price listings first let the user pick a brand or group through FRM_SELECCION_FILTRO,
' turn that pick into a report filter and open the report through FRM_REPORTS. The stock listing
' asks for a date, rebuilds the current user's rows in TMP_REFERENCIAS_STOCK and then opens its
' report. Every date-range listing hands a key string to IMPRIMIR_LISTADO_FECHAS, and the top menu
' headers change their text colour while their drop-downs are open.
Partial Public Class FRM_MAIN
    Inherits System.Windows.Forms.Form

    Private Sub CMD_COMPRAS_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_COMPRAS.ButtonClick
        ' Clicking the main part of the split button opens its drop-down list, the same as
        ' clicking the arrow.
        CMD_COMPRAS.ShowDropDown()
    End Sub

    Private Sub CMD_TABLAS_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_TABLAS.ButtonClick
        CMD_TABLAS.ShowDropDown()
    End Sub

    Private Sub CMD_VENTAS_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VENTAS.ButtonClick
        CMD_VENTAS.ShowDropDown()
    End Sub

    '----------------------------
    '----------
    '---T A B L A S 
    '----------
    '----------------------------
    Private Sub ProvinciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProvinciasToolStripMenuItem.Click
        ' Lookup forms open with ShowDialog, so this handler does not return until the user closes
        ' the dialog.
        FRM_AUX_PROVINCIAS.ShowDialog()
    End Sub
    Private Sub PoblacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PoblacionesToolStripMenuItem.Click
        FRM_AUX_POBLACIONES.ShowDialog()
    End Sub
    Private Sub ImpuestosIVAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpuestosIVAToolStripMenuItem.Click
        FRM_AUX_IVA.ShowDialog()
    End Sub
    Private Sub DatosDeEmpresaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatosDeEmpresaToolStripMenuItem.Click
        FRM_EMPRESA.ShowDialog()
    End Sub
    Private Sub ClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientesToolStripMenuItem.Click
        ' Record screens go through CARGAR_PANTALLA, and every call in this file passes False for
        ' both Boolean arguments.
        CARGAR_PANTALLA(FRM_CLIENTES, False, False)
    End Sub
    Private Sub ProveedoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProveedoresToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_PROVEEDORES, False, False)
    End Sub
    Private Sub PreciosReferenciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreciosReferenciasToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_REFERENCIAS, False, False)
    End Sub
    Private Sub BonosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BonosToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_REFERENCIAS_BONOS, False, False)
    End Sub
    '----------------------------
    '----------
    '---V E N T A S 
    '----------
    '----------------------------
    Private Sub PresupuestosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresupuestosToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_PRESUPUESTOS, False, False)
    End Sub
    Private Sub TicketsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TicketsToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_FACTURAS_T, False, False)
    End Sub
    Private Sub FacturasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FacturasToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_FACTURAS_F, False, False)
    End Sub
    Private Sub DeudasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeudasToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_IMPAGADOS, False, False)
    End Sub
    Private Sub GastosMovimientosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GastosMovimientosToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_GASTOS, False, False)
    End Sub
    Private Sub CMD_TOTAL_CAJA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_TOTAL_CAJA.Click
        FRM_TOTAL_CAJA.ShowDialog()
    End Sub
    '----------------------------
    '----------
    '---C O M P R A S 
    '----------
    '----------------------------
    Private Sub PedidosProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PedidosProveedorToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_PEDIDOS, False, False)
    End Sub
    Private Sub FacturasProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FacturasProveedorToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_VENCIMIENTOS_F, False, False)
    End Sub
    Private Sub VencimientosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VencimientosToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_VENCIMIENTOS_V, False, False)
    End Sub
    '----------------------------
    '----------
    '---V A R I O S 
    '----------
    '----------------------------
    Private Sub CMD_SMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SMS.Click
        CARGAR_PANTALLA(FRM_SMS, False, False)
    End Sub
    Private Sub CMD_DIETARIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_DIETARIO.Click
        ' The diary opens on today's date; the other arguments are an empty string, False and two
        ' zeros.
        FRM_DIETARIO.Ficha(Today, "", False, 0, 0)
    End Sub
    ''' <summary>
    ''' Prints the price list for a single brand, or with an empty filter when no brand ends up
    ''' chosen. The picker gets one row per brand, and MAX(ID) serves as that brand's representative
    ''' ID. For example, if rows 4 and 9 both have brand X, the list shows X with ID 9, and picking
    ''' it reads the MARCA of row 9, which is X.
    ''' </summary>
    Private Sub ListadoDePreciosPorMarcaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDePreciosPorMarcaToolStripMenuItem.Click
        Dim SQL As String = ""
        Dim STR_FILTRO As String = ""

        ' ID_USUARIO and ELIMINADO are constant columns added to each row: the current login ID
        ' and 0. They are not read from the table, so the picker rows have the shape it expects.
        SQL = " Select MAX(ID) As ID, MARCA, " & LID_LOGIN & " AS ID_USUARIO, 0 As ELIMINADO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
        ' Rows are scoped to the group only when there is a group and BLN_REFERENCIAS is True;
        ' otherwise they are scoped to the user. With LID_GRUPO = 3 and the flag True this appends
        ' " AND ID_GRUPO = 3". With LID_GRUPO = 0 it appends the login ID instead, whatever the
        ' flag.
        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
            SQL = SQL & " AND ID_GRUPO = " & LID_GRUPO
        Else
            SQL = SQL & " AND ID_USUARIO = " & LID_LOGIN
        End If
        SQL = SQL & " GROUP BY MARCA"
        FRM_SELECCION_FILTRO.FICHA("MARCA", SQL, "", True)
        ' Only a positive ID leads to a filter. For any other value STR_FILTRO stays empty and the
        ' report is opened with an empty filter string.
        If FRM_SELECCION_FILTRO.ID_BUSCADO > 0 Then
            ' The picked ID is turned back into its brand name under the same group-or-user scope,
            ' because the report condition compares MARCA values, not IDs.
            SQL = "Select MARCA FROM TBL_REFERENCIAS WHERE ID = " & FRM_SELECCION_FILTRO.ID_BUSCADO
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                SQL = SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                SQL = SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If

            Dim STR_DATO As String = STR_SCALAR(SQL, "", "")
            ' If the lookup gives an empty string, no condition is built and the filter stays
            ' empty.
            If Not STR_DATO = "" Then
                ' The brand passes through SQL_FORMATO before it is appended to the
                ' {CS_REPORT_PRECIOS.MARCA} condition, so the value's quoting comes from that
                ' helper.
                STR_FILTRO = "{CS_REPORT_PRECIOS.MARCA} = " & SQL_FORMATO(STR_DATO, 6, 2)
            End If
        End If

        FRM_REPORTS.Ficha("LISTADO PRECIOS.RPT", STR_FILTRO)
    End Sub

    ''' <summary>
    ''' Follows the same flow as the brand listing: one representative MAX(ID) per GRUPO, the same
    ''' group-or-user scoping, and a lookup of the picked ID back to its group name. It then opens
    ''' the group price report with that name as the filter.
    ''' </summary>
    Private Sub ListadiDePreciosPorGrupoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadiDePreciosPorGrupoToolStripMenuItem.Click
        Dim SQL As String = ""
        Dim STR_FILTRO As String = ""

        SQL = "Select MAX(ID) As ID, GRUPO, " & LID_LOGIN & " AS ID_USUARIO, 0 As ELIMINADO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
            SQL = SQL & " AND ID_GRUPO = " & LID_GRUPO
        Else
            SQL = SQL & " AND ID_USUARIO = " & LID_LOGIN
        End If
        SQL = SQL & " GROUP BY GRUPO"
        FRM_SELECCION_FILTRO.FICHA("GRUPO", SQL, "", True)
        If FRM_SELECCION_FILTRO.ID_BUSCADO > 0 Then
            SQL = "Select GRUPO FROM TBL_REFERENCIAS WHERE ID = " & FRM_SELECCION_FILTRO.ID_BUSCADO
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                SQL = SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                SQL = SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If
            Dim STR_DATO As String = STR_SCALAR(SQL, "", "")
            If Not STR_DATO = "" Then
                STR_FILTRO = "{CS_REPORT_PRECIOS.GRUPO} = " & SQL_FORMATO(STR_DATO, 6, 2)
            End If
        End If

        FRM_REPORTS.Ficha("LISTADO PRECIOS GRUPO.RPT", STR_FILTRO)

    End Sub

    ''' <summary>
    ''' Builds per-user stock totals up to a date typed by the user and then opens the stock report.
    ''' STR_FILTRO is never set here, so the report always gets an empty filter string.
    ''' </summary>
    Private Sub StockAUnaFechaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockAUnaFechaToolStripMenuItem.Click
        Dim FECHA_DATA_VALIDADA As Date
        Dim STR_FECHA As String
        Dim STR_FILTRO As String = ""
        Dim STR_SQL_SUMA As String = ""

        Try
            ' The typed text is converted to Date when passed to FormatDateTime. Text that cannot
            ' be read as a date, including the empty string InputBox returns on Cancel, makes that
            ' conversion throw. The Catch then shows the message and leaves before any table is
            ' touched.
            STR_FECHA = InputBox("INTRODUZCA LA FECHA EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2016")
            FECHA_DATA_VALIDADA = FormatDateTime(STR_FECHA, DateFormat.ShortDate)
            If Not IsDate(FECHA_DATA_VALIDADA) Then MsgBox("INTRODUZCA UNA FECHA VÁLIDA", vbInformation) : Exit Sub
        Catch ex As Exception
            MsgBox("ERROR AL TRATAR LA FECHA PARA LA VALIDACIÓN.", vbInformation, "FECHA INVÁLIDA")
            Exit Sub
        End Try

        ' The user's old rows are deleted first so a second run does not add its totals on top of
        ' the previous ones. If the delete fails, nothing is inserted and no report is opened.
        STR_SQL_SUMA = " DELETE FROM TMP_REFERENCIAS_STOCK WHERE ID_USUARIO = " & LID_LOGIN
        If Not SQL_QUERY(STR_SQL_SUMA, "", "") = True Then
            MsgBox("NO SE HA PODIDO ELIMINAR LA TABLA TEMPORAL DE STOCK")
            Exit Sub
        End If

        STR_SQL_SUMA = " INSERT INTO TMP_REFERENCIAS_STOCK (ID_USUARIO, ID_REFERENCIA, CANTIDAD) "
        ' Sums CANT per reference for this user, one row per ID_REFERENCIA.
        STR_SQL_SUMA += " SELECT A.ID_USUARIO, A.ID_REFERENCIA, SUM(A.CANT) "
        STR_SQL_SUMA += " FROM CS_REFERENCIAS_CONSUMIDAS AS A "
        ' The comparison is <=, so consumptions on the chosen date itself are counted. For
        ' example, a reference with CANT 3 and 2 on or before the date and 4 after it gets a
        ' stored total of 5.
        STR_SQL_SUMA = STR_SQL_SUMA & " WHERE A.FECHA <= " & SQL_FORMATO(FECHA_DATA_VALIDADA.ToShortDateString, 1, 2)
        STR_SQL_SUMA = STR_SQL_SUMA & " AND A.ID_USUARIO = " & LID_LOGIN
        STR_SQL_SUMA += " GROUP BY A.ID_REFERENCIA, A.ID_USUARIO "

        ' If the insert fails only a message is shown; execution carries on and the report is
        ' still opened.
        If Not SQL_QUERY(STR_SQL_SUMA, "", "") = True Then
            MsgBox("NO SE HA PODIDO ACTUALIZAR LOS CAMPOS EN LA TABLA TEMPORAL DE IMPRESION")
        End If

        FRM_REPORTS.Ficha("LISTADO PRECIOS STOCK.RPT", STR_FILTRO)

    End Sub
    ''' <summary>
    ''' Each date-range listing from here to the pedidos entry differs only in the key string passed
    ''' to IMPRIMIR_LISTADO_FECHAS.
    ''' </summary>
    Private Sub VentasYComprasPorMarcaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VentasYComprasPorMarcaToolStripMenuItem.Click
        Call IMPRIMIR_LISTADO_FECHAS("REFERENCIASVC_MARCA")
    End Sub

    Private Sub VentasYComprasPorFamiliaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VentasYComprasPorFamiliaToolStripMenuItem.Click
        Call IMPRIMIR_LISTADO_FECHAS("REFERENCIASVC_FAMILIA")
    End Sub

    Private Sub ListadoDeTicketsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeTicketsToolStripMenuItem.Click
        Call IMPRIMIR_LISTADO_FECHAS("FACTURACIONA")
    End Sub

    Private Sub ListadoDeFacturasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeFacturasToolStripMenuItem.Click
        Call IMPRIMIR_LISTADO_FECHAS("FACTURACIONB")
    End Sub

    Private Sub ListadoDeFacturasDeProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeFacturasDeProveedorToolStripMenuItem.Click
        Call IMPRIMIR_LISTADO_FECHAS("PROVEEDOR")
    End Sub

    Private Sub ListadoDeVencimientosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeVencimientosToolStripMenuItem.Click
        Call IMPRIMIR_LISTADO_FECHAS("VENCIMIENTOS")
    End Sub

    Private Sub ListadoDeGastosMovimientosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeGastosMovimientosToolStripMenuItem.Click
        Call IMPRIMIR_LISTADO_FECHAS("GASTOS")
    End Sub

    Private Sub FacturacionPorEmpleadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FacturacionPorEmpleadoToolStripMenuItem.Click
        Call IMPRIMIR_LISTADO_FECHAS("EMPLEADOS")
    End Sub

    Private Sub ListadoDePresupuestosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDePresupuestosToolStripMenuItem.Click
        Call IMPRIMIR_LISTADO_FECHAS("PRESUPUESTOS")
    End Sub

    Private Sub ListadoDeDeudasEncargosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeDeudasEncargosToolStripMenuItem.Click
        Call IMPRIMIR_LISTADO_FECHAS("DEUDAS")
    End Sub

    Private Sub ListadoPedidosProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoPedidosProveedorToolStripMenuItem.Click
        Call IMPRIMIR_LISTADO_FECHAS("PEDIDOS")
    End Sub

    ''' <summary>
    ''' Each top menu header has a pair of handlers that switch its text to black while its
    ''' drop-down is open and back to white once it closes.
    ''' </summary>
    Private Sub ArchivoToolStripMenuItem_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivoToolStripMenuItem.DropDownOpened
        ArchivoToolStripMenuItem.ForeColor = Color.Black
    End Sub

    Private Sub ArchivoToolStripMenuItem_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivoToolStripMenuItem.DropDownClosed
        ArchivoToolStripMenuItem.ForeColor = Color.White
    End Sub

    Private Sub LISTADOSToolStripMenuItem_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LISTADOSToolStripMenuItem.DropDownOpened
        LISTADOSToolStripMenuItem.ForeColor = Color.Black
    End Sub

    Private Sub LISTADOSToolStripMenuItem_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LISTADOSToolStripMenuItem.DropDownClosed
        LISTADOSToolStripMenuItem.ForeColor = Color.White
    End Sub

    Private Sub AyudaToolStripMenuItem_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripMenuItem.DropDownOpened
        AyudaToolStripMenuItem.ForeColor = Color.Black
    End Sub

    Private Sub AyudaToolStripMenuItem_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripMenuItem.DropDownClosed
        AyudaToolStripMenuItem.ForeColor = Color.White
    End Sub

    Private Sub RendimientoDeLosEmpleadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RendimientoDeLosEmpleadosToolStripMenuItem.Click
        ' Like the other record screens, the employee performance and business analysis entries
        ' open through CARGAR_PANTALLA with both flags False.
        CARGAR_PANTALLA(FRM_DIETARIO_FACTURACION, False, False)
    End Sub

    Private Sub AnalisisDeNegocioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalisisDeNegocioToolStripMenuItem.Click
        CARGAR_PANTALLA(FRM_INFORMES_EMPRESARIALES, False, False)
    End Sub

    Private Sub SeguridadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeguridadToolStripMenuItem.Click
        ' The security and general settings forms open modally, so the main window is blocked
        ' until they are closed.
        FRM_SEGURIDAD.ShowDialog()
    End Sub

    Private Sub ConfigurarParametrosGeneralesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurarParametrosGeneralesToolStripMenuItem.Click

        FRM_CONFIGURACION.ShowDialog()

    End Sub
End Class
