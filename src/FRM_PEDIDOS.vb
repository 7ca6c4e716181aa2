' Lists the logged-in user's orders in a grid and shows a running total of one grid column. The
' grid can be filtered by delivery state, month and year, or by a free-text search. Opening or
' creating an order goes through FRM_PEDIDOS_DETALLE, and the grid is reloaded afterwards.
' Selected orders can be merged into one due record: GUARDAR_VENCIMIENTO writes the header, lines
' and totals rows, then stamps the orders with the new due ID. Every reload goes through
' LLENAR_GRID_PEDIDOS, which reads the shared INT_HISTORICO value, both combos and the search box;
' BOOL_CARGADO blocks combo-driven reloads until Load has finished.
Imports System.Data.SqlClient
Imports System.Drawing.Color
Public Class FRM_PEDIDOS
    ''' <summary>
    ''' Delivery filter shared by the menu handlers and LLENAR_GRID_PEDIDOS: 0 shows all orders, 1
    ''' only ENTREGADO = -1, 2 only ENTREGADO = 0.
    ''' </summary>
    Dim INT_HISTORICO As Integer = 0
    Dim LID_LOCAL As Long
    ''' <summary>
    ''' One-shot debounce timer: each keystroke restarts it, and its Tick stops it before reloading,
    ''' so the grid reloads once, one second after typing stops.
    ''' </summary>
    Dim tmrTimeNew As New Timer
    ''' <summary>
    ''' Stays False while Load fills and presets the combos, so the SelectedValueChanged events
    ''' raised then do not each trigger a query.
    ''' </summary>
    Dim BOOL_CARGADO As Boolean = False
    Private Sub FRM_PEDIDOS_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Forces a borderless form again whenever the style has been changed.
        If Me.FormBorderStyle <> System.Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the form raises Disposed, where the timer is released.
        Me.Dispose()
    End Sub

    Private Sub FRM_PEDIDOS_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Stopping before disposing prevents a pending Tick from reloading a grid that no longer
        ' exists.
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub

    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        Try

            ' Any error from the detail form or the reload is shown as a warning instead of
            ' propagating.
            FRM_PEDIDOS_DETALLE.Ficha(2, 0)
            LLENAR_GRID_PEDIDOS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub FRM_PEDIDOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        ' When BLN_SEG(INT_BLNSEG.PEDIDOS) is False the form is disposed. When BLN_SEG(INT_BLNSEG.SOLOLECTURA) is True, creating
        ' orders and due records is disabled.
        If BLN_SEG(INT_BLNSEG.PEDIDOS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            Me.CMD_VENCIMIENTO.Enabled = False
            Me.CMD_NUEVO.Enabled = False
        End If
        Dim str_consulta As String = ""

        str_consulta = "SELECT 0 AS ID, 'TODOS' AS MES FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN & " UNION SELECT * FROM TBL_AUX_MESES"
        LLENAR_COMBO(CMB_MES, str_consulta, "MES", "ID")

        str_consulta = "SELECT DISTINCT 0 AS ID, 'TODOS' AS AÑO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        str_consulta = str_consulta & " UNION SELECT DISTINCT YEAR(FECHA_PEDIDO), CAST(YEAR(FECHA_PEDIDO) AS NVARCHAR) FROM TBL_PEDIDOS_CABECERAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        str_consulta = str_consulta & " UNION SELECT YEAR(CURRENT_TIMESTAMP), CAST(YEAR(CURRENT_TIMESTAMP) AS NVARCHAR) FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN

        LLENAR_COMBO(CMB_AÑO, str_consulta, "AÑO", "ID")
        ' These presets run while BOOL_CARGADO is still False, so they do not reload; the explicit
        ' call below loads the grid once.
        CMB_MES.SelectedValue = Today.Month
        CMB_AÑO.SelectedValue = Today.Year

        LLENAR_GRID_PEDIDOS()
        TXT_BUSCAR.Focus()
        ' Configured but not started here; only TextChanged starts it. The handler is attached
        ' once, at load.
        tmrTimeNew.Interval = 1000
        AddHandler tmrTimeNew.Tick, AddressOf tmrTimeNew_Tick
        BOOL_CARGADO = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If BOOL_CARGADO = False Then
            Exit Sub
        End If
        ' Each assignment raises SelectedValueChanged, so showing all dates reloads the grid
        ' twice, once per combo.
        Me.CMB_MES.SelectedValue = 0
        Me.CMB_AÑO.SelectedValue = 0
    End Sub

    Private Sub CMB_MES_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_MES.SelectedValueChanged, CMB_AÑO.SelectedValueChanged
        If BOOL_CARGADO = False Then
            Exit Sub
        End If
        LLENAR_GRID_PEDIDOS(TXT_BUSCAR.Text)
    End Sub
    ''' <summary>
    ''' Builds the query over CS_PEDIDOS_RESUMEN for the logged-in user. A non-empty search replaces
    ''' the date filters: searching ACME with month 3 selected returns ACME orders from any date.
    ''' </summary>
    Private Sub LLENAR_GRID_PEDIDOS(Optional ByVal STR_BUSQUEDA As String = "")
        Dim strSQL As String = ""
        Dim dec_importe As Double

        strSQL = "SELECT * FROM CS_PEDIDOS_RESUMEN A WHERE ID_USUARIO = " & LID_LOGIN

        Select Case INT_HISTORICO
            Case 0
            ' Case 0 adds no delivery condition.
            Case 1
                strSQL = strSQL & " AND A.ENTREGADO = -1 "
            Case 2
                strSQL = strSQL & " AND A.ENTREGADO = 0 "
        End Select

        If STR_BUSQUEDA <> "" Then
            ' Single quotes are doubled so a term like O'Brien stays inside the literal; it
            ' matches anywhere in the client name or the delivery note.
            strSQL = strSQL & " AND (A.RAZON_SOCIAL LIKE '%" & STR_BUSQUEDA.Replace("'", "''") & "%' OR "
            strSQL = strSQL & " A.ALBARAN LIKE '%" & STR_BUSQUEDA.Replace("'", "''") & "%') "
        Else
            If COMBO_FORMATO(CMB_MES) > 0 Then
                strSQL = strSQL & " AND MONTH(A.FECHA) = " & COMBO_FORMATO(CMB_MES)
            End If

            If COMBO_FORMATO(CMB_AÑO) > 0 Then
                strSQL = strSQL & " AND YEAR(A.FECHA) = " & COMBO_FORMATO(CMB_AÑO)
            End If
        End If
        strSQL = strSQL & " ORDER BY A.FECHA DESC "
        LLENAR_GRID(GRID_PEDIDOS, strSQL, True, "", "")
        dec_importe = 0
        ' Column 9 is the tenth column returned by SELECT * on the view, so reordering the view's
        ' columns changes what is totalled.
        For I As Integer = 0 To GRID_PEDIDOS.RowCount - 1
            dec_importe = dec_importe + CDbl(GRID_PEDIDOS(9, I).Value)
        Next
        TXT_IMPORTE.Text = STR_FORMATO(dec_importe.ToString, 3, 2)
    End Sub
    Private Sub GRID_PEDIDOS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_PEDIDOS.DoubleClick
        Try
            Dim intFila As Long
            Dim intScroll As Integer
            'Capturamos en qué fila se ha hecho clic
            If GRID_PEDIDOS.Rows.Count < 1 Then
                Exit Sub
            End If

            ' Row index and scroll offset are saved before the detail form opens because the
            ' reload rebuilds every row.
            intFila = GRID_PEDIDOS.CurrentRow.Index
            intScroll = GRID_PEDIDOS.FirstDisplayedScrollingRowIndex

            FRM_PEDIDOS_DETALLE.Ficha(1, CLng(GRID_PEDIDOS.CurrentRow.Cells.Item("ID").Value))

            LLENAR_GRID_PEDIDOS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
            ' Clears the selection the reload puts on the first row, then restores scroll and
            ' selection by index. If the reload returns fewer rows, the index lookup throws and
            ' the empty Catch ends the handler.
            GRID_PEDIDOS.Rows(0).Selected = False

            GRID_PEDIDOS.FirstDisplayedScrollingRowIndex = intScroll
            GRID_PEDIDOS.Rows(intFila).Selected = True

        Catch ex As Exception
        End Try
    End Sub
    Private Sub tmrTimeNew_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' Stopping first makes each countdown fire only once.
        tmrTimeNew.Stop()
        LLENAR_GRID_PEDIDOS(TXT_BUSCAR.Text)
    End Sub
    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Stop then Start restarts the one-second countdown: typing abc quickly gives a single
        ' reload after the c.
        tmrTimeNew.Stop()
        tmrTimeNew.Start()
    End Sub

    Private Sub TodoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_HISTORICO.ButtonClick, TodoToolStripMenuItem.Click
        INT_HISTORICO = 0
        LLENAR_GRID_PEDIDOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub CompletadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompletadoToolStripMenuItem.Click
        INT_HISTORICO = 1
        LLENAR_GRID_PEDIDOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub PendienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PendienteToolStripMenuItem.Click
        INT_HISTORICO = 2
        LLENAR_GRID_PEDIDOS(TXT_BUSCAR.Text)
    End Sub

    Private Sub GRID_PEDIDOS_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_PEDIDOS.CellFormatting
        Try
            ' Runs for every cell, so a positive LNG_FILTRO result for column 10 colours the whole
            ' row; any read or conversion error leaves the default colour.
            If LNG_FILTRO(CStr(GRID_PEDIDOS.Item(10, e.RowIndex).Value)) > 0 Then
                e.CellStyle.BackColor = Color.LightGreen
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CMD_VENCIMIENTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VENCIMIENTO.Click
        Dim STR_ID As String = ""

        ' An empty selection on a non-empty grid is handled further down, when the ID list stays
        ' empty.
        If GRID_PEDIDOS.Rows.Count = 0 Then
            MsgBox("SELECCIONE LOS PEDIDOS QUE DESEE PASAR A VENCIMIENTO")
            Exit Sub
        End If
        Dim intSelectedRows As Long = GRID_PEDIDOS.SelectedRows.Count
        Dim selectedRows As DataGridViewSelectedRowCollection = GRID_PEDIDOS.SelectedRows
        Dim dataGridRow As DataGridViewRow
        Dim STR_ID_PEDIDO As String = ""
        If intSelectedRows > 0 Then
            If MsgBox("SE HAN ENCONTRADO " & CStr(intSelectedRows) & " PEDIDOS PARA PASAR A VENCIMIENTO, ¿ESTA COMPLETAMENTE SEGURO DE CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                For Each dataGridRow In selectedRows
                    If GRID_PEDIDOS.Rows.Count > 0 Then
                        ' Builds a comma-separated ID list from column 0: rows with IDs 12 and 15
                        ' give 12,15, and the trailing comma is removed below.
                        STR_ID_PEDIDO = STR_ID_PEDIDO & CStr(CLng(dataGridRow.Cells(0).Value)) & ","
                    End If
                Next
            End If
        End If
        ' Empty when no rows were selected or the user answered No.
        If STR_ID_PEDIDO = "" Then
            Exit Sub
        End If
        STR_ID_PEDIDO = STR_ID_PEDIDO.Substring(0, STR_ID_PEDIDO.Length - 1)

        ' This ID is read before GUARDAR_VENCIMIENTO inserts the header, as is the one
        ' GUARDAR_VENCIMIENTO reads itself, so both refer to the record opened afterwards.
        Dim LNG_ID_VENCIMIENTO As Long = OBTENER_ID("TBL_VENCIMIENTOS_CABECERAS", "ID")

        If GUARDAR_VENCIMIENTO(STR_ID_PEDIDO) Then
            LLENAR_GRID_PEDIDOS()
            TXT_BUSCAR.Focus()
            MsgBox("VENCIMIENTO CREADO CORRECTAMENTE A PARTIR DE LOS PEDIDOS")
            FRM_VENCIMIENTOS_DETALLE.Ficha(1, LNG_ID_VENCIMIENTO)
        End If
    End Sub

    ''' <summary>
    ''' Returns False when any order already points to a due record that is not deleted, or when any
    ''' insert or update fails. Each step returns immediately on failure, and rows written by
    ''' earlier steps remain.
    ''' </summary>
    Private Function GUARDAR_VENCIMIENTO(ByVal STR_PEDIDOS As String) As Boolean
        Dim str_consulta As String = ""
        Dim STR_IDs_PRESUPUESTO() As String = Split(STR_PEDIDOS, ",")

        For I As Integer = 0 To STR_IDs_PRESUPUESTO.Length - 1
            Dim lng_vto_pedido As Long = LNG_SCALAR("SELECT VTO FROM TBL_PEDIDOS_CABECERAS WHERE ID = " & STR_IDs_PRESUPUESTO(I) & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            ' VTO 0 means the order has no due record; a VTO that points to a deleted due record
            ' lets the order be used again.
            If lng_vto_pedido > 0 And LNG_SCALAR("SELECT ELIMINADO FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID = " & lng_vto_pedido & " AND ID_USUARIO = " & LID_LOGIN, "", "") = 0 Then
                MsgBox("YA SE HA CREADO UN VENCIMENTO A PARTIR DEL PEDIDO A PROVEEDOR")
                Return False
            End If
        Next

        ' Read before the header insert; the lines and totals below use it as their due ID.
        Dim LNG_ID_VENCIMIENTO As Long = OBTENER_ID("TBL_VENCIMIENTOS_CABECERAS", "ID")

        ' NUMERO and supplier come only from the first ID: for 12,15 the header gets PED: followed
        ' by the code of order 12.
        Dim STR_NUMERO As String = STR_SCALAR("SELECT CODIGO FROM TBL_PEDIDOS_CABECERAS WHERE ID = " & STR_IDs_PRESUPUESTO(0) & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        Dim LNG_PROVEEDOR As Long = LNG_SCALAR("SELECT ID_PROVEEDOR FROM TBL_PEDIDOS_CABECERAS WHERE ID = " & STR_IDs_PRESUPUESTO(0) & " AND ID_USUARIO = " & LID_LOGIN, "", "")

        str_consulta = " INSERT INTO TBL_VENCIMIENTOS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, PROVEEDOR, PAGADO, ELIMINADO) "
        str_consulta = str_consulta & " VALUES (" & LID_LOGIN & ","
        str_consulta = str_consulta & SQL_FORMATO("PED:" & STR_NUMERO, 6, 2) & ","
        str_consulta = str_consulta & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
        str_consulta = str_consulta & SQL_FORMATO(Now.ToShortTimeString, 5, 2) & ","
        str_consulta = str_consulta & CStr(LNG_PROVEEDOR) & ",0,0)"

        If SQL_QUERY(str_consulta, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE VENCIMIENTO...", MsgBoxStyle.Exclamation)
            Return False
        End If

        str_consulta = " INSERT INTO TBL_VENCIMIENTOS_LINEAS (ID_USUARIO, ID_VENCIMIENTO, CANTIDAD, DESCRIPCION, PRECIO, IVA, RECARGO, DESCUENTO, ELIMINADO)"
        ' One INSERT…SELECT copies every non-deleted line of all the selected orders into the new
        ' due record.
        str_consulta = str_consulta & " SELECT " & LID_LOGIN & "," & LNG_ID_VENCIMIENTO & ", A.CANTIDAD, A.DESCRIPCION, A.PRECIO, A.IVA, A.RECARGO, A.DESCUENTO, 0"
        str_consulta = str_consulta & " FROM TBL_PEDIDOS_LINEAS AS A "
        str_consulta = str_consulta & " WHERE A.ELIMINADO = 0 AND A.ID_PEDIDO IN (" & STR_PEDIDOS & ") AND ID_USUARIO = " & LID_LOGIN

        If SQL_QUERY(str_consulta, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE VENCIMIENTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' The totals are sums of the order header totals, not values recomputed from the copied
        ' lines.
        Dim DBL_SUMA As Double = DBL_SCALAR("SELECT SUM(SUMA) FROM TBL_PEDIDOS_CABECERAS WHERE ID IN (" & STR_PEDIDOS & ") AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_IVA As Double = DBL_SCALAR("SELECT SUM(IVA) FROM TBL_PEDIDOS_CABECERAS WHERE ID IN (" & STR_PEDIDOS & ") AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_RECARGO As Double = DBL_SCALAR("SELECT SUM(RECARGO) FROM TBL_PEDIDOS_CABECERAS WHERE ID IN (" & STR_PEDIDOS & ") AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_DTO As Double = DBL_SCALAR("SELECT SUM(DTO) FROM TBL_PEDIDOS_CABECERAS WHERE ID IN (" & STR_PEDIDOS & ") AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_TOTAL As Double = DBL_SCALAR("SELECT SUM(TOTAL) FROM TBL_PEDIDOS_CABECERAS WHERE ID IN (" & STR_PEDIDOS & ") AND ID_USUARIO = " & LID_LOGIN)

        str_consulta = "INSERT INTO TBL_VENCIMIENTOS_TOTALES (ID_USUARIO, ID_VENCIMIENTO, BASE_IMP, IVA, RECARGO, DESCUENTO, TOTAL) VALUES("
        str_consulta = str_consulta & LID_LOGIN & "," & LNG_ID_VENCIMIENTO & ","
        str_consulta = str_consulta & SQL_FORMATO(DBL_SUMA.ToString, 2, 2) & ","
        str_consulta = str_consulta & SQL_FORMATO(DBL_IVA.ToString, 2, 2) & ","
        str_consulta = str_consulta & SQL_FORMATO(DBL_RECARGO.ToString, 2, 2) & ","
        str_consulta = str_consulta & SQL_FORMATO(DBL_DTO.ToString, 2, 2) & ","
        str_consulta = str_consulta & SQL_FORMATO(DBL_TOTAL.ToString, 2, 2) & ")"

        If SQL_QUERY(str_consulta, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE VENCIMIENTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Stamping VTO is what the check at the start of this function relies on to reject these
        ' orders the next time.
        str_consulta = "UPDATE TBL_PEDIDOS_CABECERAS SET VTO = " & LNG_ID_VENCIMIENTO & " WHERE ID IN (" & STR_PEDIDOS & ") AND ID_USUARIO = " & LID_LOGIN

        If SQL_QUERY(str_consulta, "", "") = False Then
            MsgBox("ERROR ASOCIANDO EL VENCIMIENTO CON EL PEDIDO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Sub CMD_VIDEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VIDEO.Click
        Try
            Dim myProcess As New System.Diagnostics.Process
            ' Process.Start with an address opens it in the system's default handler; any failure
            ' is ignored.
            myProcess.StartInfo.FileName = "https://video.example/ayuda-pedidos"
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            myProcess.Start()
        Catch ex As Exception
        End Try
    End Sub
End Class
