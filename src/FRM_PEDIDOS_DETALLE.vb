Imports System.Data

Public Class FRM_PEDIDOS_DETALLE
    ''' <summary>
    ''' Mode set by Ficha. 1 opens an existing order and uses CARGAR and the UPDATE paths. 2 starts
    ''' a new order and uses new IDs and the INSERT paths. GUARDAR switches it to 1 after a
    ''' successful save, so a second save on the same open form updates the rows just inserted
    ''' instead of inserting another order.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' Header ID of the order on screen. In mode 2, Ficha fills it from OBTENER_ID, and GUARDAR
    ''' takes it again just before the INSERT. Every later query keys on it: lines, the due-date
    ''' link, delete, and the report filter.
    ''' </summary>
    Dim LID_LOCAL As Long
    Dim BLN_COMBOS As Boolean = False
    ''' <summary>
    ''' Fills the IVA and surcharge item lists and the provider combo. It must run after INT_ACCION
    ''' is set, because both list queries and the provider preselection depend on the mode. List
    ''' entries are DESCRIPCION text. Grid cells keep that text and GUARDAR turns it back into IDs
    ''' by description, so the lists must hold the descriptions that loaded lines show.
    ''' </summary>
    Private Sub CARGAR_COMBOS()
        Dim strSQL As String

        ' Only the current user's IVA types are read; ORDER BY VALOR lists them by rate.
        strSQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN
        ' For an existing order (mode 1) deleted IVA types stay in the list, so lines saved
        ' earlier with a type deleted since still find their description. New orders (mode 2) are
        ' only offered active types.
        If INT_ACCION = 2 Then strSQL = strSQL & " AND ELIMINADO = 0 "
        strSQL = strSQL & " ORDER BY VALOR"
        ' Any exception while reading is caught with no message, and the IVA list keeps whatever
        ' items were added before it.
        Try
            Dim WS As New SoldaVioWs.Services
            Dim DTT As DataTable
            ' Each query in this form creates its own service proxy, pointed at the web service
            ' under STR_SERVIDOR, and passes STR_TOKEN and STR_BD with the SQL text.
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            DTT = WS.DB_DATATABLE(strSQL, STR_TOKEN, STR_BD)
            Dim DTR As DataTableReader = DTT.CreateDataReader
            While DTR.Read
                iva.Items.Add(DTR("DESCRIPCION").ToString)
            End While
            DTR.Close()
        Catch ex As Exception
        End Try


        ' The provider combo is filled through LLENAR_COMBO with RAZON_SOCIAL as the shown column
        ' and ID as the value column, limited to the user's active providers.
        LLENAR_COMBO(CMB_PROVEEDOR, "SELECT * FROM TBL_PROVEEDORES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " ORDER BY RAZON_SOCIAL", "RAZON_SOCIAL", "ID")


        ' Mode 2 leaves the provider at value 0, and VALIDAR_CONTROLES will not save while
        ' COMBO_FORMATO returns 0. Mode 1 selects the provider stored on the order header.
        Select Case INT_ACCION
            Case 2
                CMB_PROVEEDOR.SelectedValue = 0
            Case 1
                CMB_PROVEEDOR.SelectedValue = DBL_SCALAR("SELECT ID_PROVEEDOR FROM TBL_PEDIDOS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID_LOCAL)
        End Select


        ' The surcharge list follows the same mode rule as the IVA list: deleted types stay
        ' available only when editing an existing order.
        strSQL = "SELECT * FROM TBL_AUX_RECARGO WHERE ID_USUARIO = " & LID_LOGIN
        If INT_ACCION = 2 Then strSQL = strSQL & " AND ELIMINADO = 0 "
        strSQL = strSQL & " ORDER BY VALOR"
        Try
            Dim WS As New SoldaVioWs.Services
            Dim DTT As DataTable
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            DTT = WS.DB_DATATABLE(strSQL, STR_TOKEN, STR_BD)
            Dim DTR As DataTableReader = DTT.CreateDataReader
            While DTR.Read
                Recargo.Items.Add(DTR("DESCRIPCION").ToString)
            End While
            DTR.Close()
            WS.Dispose() : WS = Nothing
        Catch ex As Exception
        End Try
        BLN_COMBOS = True
    End Sub

    ''' <summary>
    ''' Load runs inside the ShowDialog call at the end of Ficha, so the lists and the order data
    ''' are already loaded here. A failed PEDIDOS permission check disposes the form before the user
    ''' can work with it.
    ''' </summary>
    Private Sub FRM_PEDIDOS_DETALLE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        If BLN_SEG(INT_BLNSEG.PEDIDOS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' Read-only access turns off save, print and delete. The due-date button and the print
        ' menu items are not changed here.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_GUARDAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
            CMD_ELIMINAR.Enabled = False
        End If

        ' When BLN_SEG reports ELIMINARADMIN, deletion is disabled regardless of the read-only
        ' flag.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then CMD_ELIMINAR.Enabled = False
    End Sub

    ''' <summary>
    ''' Entry point for the form. Mode and ID are stored first because CARGAR_COMBOS reads
    ''' INT_ACCION. The form is cleared before lists and data are filled. ShowDialog comes last, so
    ''' the caller waits until the form is closed. LID is only used in mode 1.
    ''' </summary>
    Public Sub Ficha(sACCION As Integer, Optional LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        LIMPIAR()
        CARGAR_COMBOS()

        Select Case sACCION
            Case 1
                ' Totals are recomputed from the loaded lines right after loading. The header
                ' amounts shown therefore come from the lines, replacing the stored SUMA, IVA and
                ' TOTAL values that CARGAR put in the boxes.
                CARGAR(LID_LOCAL)
                CALCULAR_TOTALES()
            Case 2
                ' New order: an ID and a display number are reserved ahead. The number is padded
                ' to eight digits, so 42 becomes "00000042". Creating a due date needs a stored
                ' order, so that button stays off.
                LID_LOCAL = OBTENER_ID("TBL_PEDIDOS_CABECERAS", "ID")
                TXT_NUMERO.Text = OBTENER_ID("CS_REPORT_PEDIDOS", "CODIGO").ToString.PadLeft(8, "0"c)
                CMD_VENCIMIENTO.Enabled = False
                DTP_FECHA.Focus()
        End Select
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Resets every header control, the grid and the total boxes, so nothing shown earlier remains
    ''' before CARGAR or the new-order defaults fill them.
    ''' </summary>
    Private Sub LIMPIAR()
        DTP_FECHA.Value = Today
        DTP_FECHA_ENTREGA.Value = Today
        CHK_ENTREGADO.Checked = False
        CMB_PROVEEDOR.SelectedValue = 0
        CMB_PROVEEDOR.Text = ""
        GRID_LINEAS.Rows.Clear()
        CHK_ENTREGADO.Checked = False
        CHK_DEVUELTO.Checked = False
        TXT_NUMERO.Text = ""
        TXT_ALBARAN.Text = ""

        TXT_SUMA_BI.Text = ""
        TXT_SUMA_DTO.Text = ""
        TXT_SUMA_IVA.Text = ""
        TXT_TOTAL.Text = ""
        TXT_SUMA_REC.Text = ""
        TXT_PEDIDO.Text = ""
        TXT_ENTREGADO.Text = ""
    End Sub

    ''' <summary>
    ''' Loads the order header into the controls, shows the due-date link when there is one, then
    ''' loads the lines. Any exception in these steps shows a message and disables save, print and
    ''' due date, so a half-loaded order cannot be written back or turned into a due date.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        Dim strSQL As String
        Dim LID_VTO As Long = 0

        strSQL = "SELECT * FROM TBL_PEDIDOS_CABECERAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        Try
            Dim WS As New SoldaVioWs.Services
            Dim DTT As DataTable
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            DTT = WS.DB_DATATABLE(strSQL, STR_TOKEN, STR_BD)
            Dim DTR As DataTableReader = DTT.CreateDataReader
            ' When no header row matches the ID and user, the loop body never runs and the
            ' controls keep the values LIMPIAR set.
            While DTR.Read
                TXT_NUMERO.Text = DTR("CODIGO").ToString
                TXT_ALBARAN.Text = DTR("ALBARAN").ToString
                ' Dates are copied only when not NULL; otherwise the pickers keep today's date
                ' from LIMPIAR.
                If IsDBNull(DTR("FECHA_PEDIDO")) = False Then DTP_FECHA.Text = STR_FORMATO(DTR("FECHA_PEDIDO").ToString, 1, 2)
                If IsDBNull(DTR("FECHA_ULTIMA")) = False Then DTP_FECHA_ENTREGA.Text = STR_FORMATO(DTR("FECHA_ULTIMA").ToString, 1, 2)
                ' CBool on the trimmed text accepts "True"/"False" or numeric text. An empty value
                ' throws and ends up in the Catch below, which disables saving.
                CHK_ENTREGADO.Checked = CBool(DTR("ENTREGADO").ToString.Trim)
                CHK_DEVUELTO.Checked = CBool(DTR("DEVUELTO").ToString.Trim)

                ' Stored totals are shown here but replaced by Ficha's CALCULAR_TOTALES call right
                ' after loading.
                TXT_SUMA_BI.Text = STR_FORMATO(DTR("SUMA").ToString, 3, 2)
                TXT_SUMA_IVA.Text = STR_FORMATO(DTR("IVA").ToString, 3, 2)
                TXT_SUMA_REC.Text = STR_FORMATO(DTR("RECARGO").ToString, 3, 2)
                TXT_SUMA_DTO.Text = STR_FORMATO(DTR("DTO").ToString, 3, 2)
                TXT_TOTAL.Text = STR_FORMATO(DTR("TOTAL").ToString, 3, 2)
                ' VTO holds the ID of the due-date record built from this order;
                ' GUARDAR_VENCIMIENTO writes it.
                LID_VTO = LNG_FILTRO(DTR("VTO").ToString)
            End While
            DTR.Close()
            WS.Dispose() : WS = Nothing

            ' An order found without a stored code gets a fresh one, the same way Ficha numbers
            ' new orders.
            If TXT_NUMERO.Text = "" Then
                TXT_NUMERO.Text = OBTENER_ID("CS_REPORT_PEDIDOS", "CODIGO").ToString.PadLeft(8, "0"c)
            End If

            ' The link appears only for a set VTO whose due-date record has ELIMINADO equal to 0.
            ' Its ID is kept in the label's Tag for LBL_VTO_Click.
            If LID_VTO > 0 And LNG_SCALAR("SELECT ELIMINADO FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID = " & LID_VTO & " AND ID_USUARIO = " & LID_LOGIN, "", "") = 0 Then
                Dim STR_NUMERO As String = STR_SCALAR("SELECT NUMERO FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID = " & LID_VTO & " AND ID_USUARIO = " & LID_LOGIN, "", "")

                LBL_VTO.Visible = True
                LBL_VTO.Tag = LID_VTO
                LBL_VTO.Text = "Vencimiento: " & STR_NUMERO
            End If

            ' Lines load last, inside the same Try, so a header failure skips them.
            CARGAR_LINEAS(LID)
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
            CMD_GUARDAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
            CMD_VENCIMIENTO.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid from the order's active lines. The order of values in each added row is the
    ''' column layout the rest of the form indexes by number: 0 line ID, 1 reference ID, 2 reference
    ''' code, 3 description, 4 quantity, 5 delivered, 6 price, 7 IVA description, 8 surcharge
    ''' description, 9 discount.
    ''' </summary>
    Private Sub CARGAR_LINEAS(ByVal LID As Long)
        Dim strSQL As String = ""

        ' Any exception while reading lines is dropped without a message, leaving the grid with
        ' the rows added so far.
        Try
            strSQL = "SELECT A.*, B.DESCRIPCION AS DESC_IVA, C.DESCRIPCION AS DESC_REC "
            strSQL = strSQL & " FROM TBL_PEDIDOS_LINEAS A "
            ' LEFT JOINs keep lines whose IVA or surcharge ID matches no type; their description
            ' cells are then empty.
            strSQL = strSQL & " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
            strSQL = strSQL & " LEFT JOIN TBL_AUX_RECARGO C ON A.RECARGO = C.ID AND A.ID_USUARIO = C.ID_USUARIO "
            strSQL = strSQL & " WHERE A.ELIMINADO = 0 AND A.ID_PEDIDO = " & LID & " AND A.ID_USUARIO = " & LID_LOGIN
            Dim WS As New SoldaVioWs.Services
            Dim DTT As DataTable
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            DTT = WS.DB_DATATABLE(strSQL, STR_TOKEN, STR_BD)
            Dim DTR As DataTableReader = DTT.CreateDataReader
            ' The grid is cleared here too, so calling this twice does not duplicate lines.
            GRID_LINEAS.Rows.Clear()
            While DTR.Read
                ' References are scoped by group when LID_GRUPO is positive and BLN_REFERENCIAS is
                ' on, otherwise by user. The same branch recurs in every reference query in this
                ' form.
                strSQL = "SELECT ELIMINADO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(DTR("ID_REFERENCIA").ToString)
                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    strSQL = strSQL & " AND ID_GRUPO = " & LID_GRUPO
                Else
                    strSQL = strSQL & " AND ID_USUARIO = " & LID_LOGIN
                End If
                Dim STR_REFERENCIA As String = ""
                ' The code cell is filled only when the reference reads as not deleted. A deleted
                ' reference leaves the code blank while the line keeps its reference ID and
                ' description.
                If LNG_SCALAR(strSQL, "", "") = 0 Then
                    strSQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(DTR("ID_REFERENCIA").ToString)
                    If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                        strSQL = strSQL & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        strSQL = strSQL & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    STR_REFERENCIA = STR_SCALAR(strSQL, "", "")
                End If


                ' Values enter the grid through STR_FORMATO and leave it in GUARDAR through
                ' SQL_FORMATO, so cells hold display text, not raw numbers.
                Me.GRID_LINEAS.Rows.Add(STR_FORMATO(DTR("ID").ToString, 7, 2), LNG_FILTRO(DTR("ID_REFERENCIA").ToString), STR_REFERENCIA, STR_FORMATO(DTR("DESCRIPCION").ToString, 6, 2), STR_FORMATO(DTR("CANTIDAD").ToString, 7, 2), STR_FORMATO(DTR("ENTREGADO").ToString, 7, 2), STR_FORMATO(DTR("PRECIO").ToString, 3, 2), DTR("DESC_IVA").ToString, DTR("DESC_REC").ToString, STR_FORMATO(DTR("DESCUENTO").ToString, 4, 2))
            End While
            DTR.Close()
            WS.Dispose() : WS = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the new-provider form, then refills the provider combo from the database so a provider
    ''' just created can be picked.
    ''' </summary>
    Private Sub CMD_PROVEEDOR_NUEVO(sender As Object, e As EventArgs) Handles CMD_PROVEEDOR.Click
        FRM_PROVEEDORES_DETALLE.Ficha(2, 0)
        LLENAR_COMBO(CMB_PROVEEDOR, "SELECT * FROM TBL_PROVEEDORES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " ORDER BY RAZON_SOCIAL", "RAZON_SOCIAL", "ID")
    End Sub

    ''' <summary>
    ''' Closes without saving; grid and header edits are discarded.
    ''' </summary>
    Private Sub CMD_SALIR_Click(sender As Object, e As EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Validation fills blank cells with defaults before GUARDAR reads them. The form closes only
    ''' when GUARDAR returns True, so after a failed save the user's input stays on screen.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(sender As Object, e As EventArgs) Handles CMD_GUARDAR.Click
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Mode 2 has nothing stored yet, so delete just closes the form. Mode 1 asks for confirmation,
    ''' and any other mode does nothing.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(sender As Object, e As EventArgs) Handles CMD_ELIMINAR.Click
        Select Case INT_ACCION
            Case 2 : Me.Dispose() : Exit Sub
            Case 1
            Case Else : Exit Sub
        End Select
        ' Only Yes proceeds; No and Cancel both leave the order as it is.
        If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", vbYesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
            ' A soft delete of the header (ELIMINADO = 1); the line rows are not touched.
            Dim strSQL As String = "UPDATE TBL_PEDIDOS_CABECERAS SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            If SQL_QUERY(strSQL, "", "") = True Then
                Me.Dispose()
            Else
                MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the header, then the lines, and returns False with a message at the first failed
    ''' statement. Header totals come from the total boxes as last filled by CALCULAR_TOTALES; they
    ''' are not recomputed here.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim strSQL As String = ""
        Select Case INT_ACCION
            Case 1
                ' Update of an existing header, keyed on both LID_LOCAL and the user.
                strSQL = "UPDATE TBL_PEDIDOS_CABECERAS SET"
                strSQL = strSQL & " FECHA_PEDIDO = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                strSQL = strSQL & " CODIGO = " & SQL_FORMATO(TXT_NUMERO.Text, 6, 2) & ","
                strSQL = strSQL & " ALBARAN = " & SQL_FORMATO(TXT_ALBARAN.Text, 6, 2) & ","
                strSQL = strSQL & " ID_PROVEEDOR = " & COMBO_FORMATO(CMB_PROVEEDOR) & ","
                strSQL = strSQL & " FECHA_ULTIMA = " & SQL_FORMATO(DTP_FECHA_ENTREGA.Value.ToShortDateString(), 1, 2) & ","

                strSQL = strSQL & " SUMA = " & SQL_FORMATO(TXT_SUMA_BI.Text, 2, 2) & ","
                strSQL = strSQL & " DTO = " & SQL_FORMATO(TXT_SUMA_DTO.Text, 2, 2) & ","
                strSQL = strSQL & " IVA = " & SQL_FORMATO(TXT_SUMA_IVA.Text, 2, 2) & ","
                strSQL = strSQL & " RECARGO = " & SQL_FORMATO(TXT_SUMA_REC.Text, 2, 2) & ","
                strSQL = strSQL & " TOTAL = " & SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ","
                strSQL = strSQL & " DEVUELTO = " & BOOL_FORMATO(CHK_DEVUELTO.Checked) & ","
                strSQL = strSQL & " ENTREGADO = " & BOOL_FORMATO(CHK_ENTREGADO.Checked)
                strSQL = strSQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                If SQL_QUERY(strSQL, "", "") = False Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Case 2
                ' The ID is fetched again right before the INSERT, which does not list the ID
                ' column. LID_LOCAL must equal the ID the database gives this header for the line
                ' inserts below (ID_PEDIDO) and later lookups to point at it.
                LID_LOCAL = OBTENER_ID("TBL_PEDIDOS_CABECERAS", "ID")
                strSQL = " INSERT INTO TBL_PEDIDOS_CABECERAS (ID_USUARIO, FECHA_PEDIDO, CODIGO, ALBARAN, ID_PROVEEDOR, FECHA_ULTIMA, ENTREGADO, DEVUELTO, SUMA, DTO, IVA, RECARGO, TOTAL, ELIMINADO)"
                strSQL = strSQL & " VALUES (" & LID_LOGIN & ","
                strSQL = strSQL & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                strSQL = strSQL & SQL_FORMATO(TXT_NUMERO.Text, 6, 2) & ","
                strSQL = strSQL & SQL_FORMATO(TXT_ALBARAN.Text, 6, 2) & ","
                strSQL = strSQL & COMBO_FORMATO(CMB_PROVEEDOR) & ","
                strSQL = strSQL & SQL_FORMATO(DTP_FECHA_ENTREGA.Value.ToShortDateString(), 1, 2) & ","
                strSQL = strSQL & BOOL_FORMATO(CHK_ENTREGADO.Checked) & ","
                strSQL = strSQL & BOOL_FORMATO(CHK_DEVUELTO.Checked) & ","
                strSQL = strSQL & SQL_FORMATO(TXT_SUMA_BI.Text, 2, 2) & ","
                strSQL = strSQL & SQL_FORMATO(TXT_SUMA_DTO.Text, 2, 2) & ","
                strSQL = strSQL & SQL_FORMATO(TXT_SUMA_IVA.Text, 2, 2) & ","
                strSQL = strSQL & SQL_FORMATO(TXT_SUMA_REC.Text, 2, 2) & ","
                strSQL = strSQL & SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ",0)"
                If SQL_QUERY(strSQL, "", "") = False Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                    Return False
                End If
        End Select

        ' Line writes follow the column layout from CARGAR_LINEAS. The loop stops one row short
        ' and leaves out the grid's last row, which is the blank entry row when the grid allows
        ' adding rows. With four rows it covers indices 0 to 2.
        Select Case INT_ACCION
            Case 2
                Dim intRep As Integer

                For intRep = 0 To GRID_LINEAS.Rows.Count - 2
                    Dim STR_IVA As String = ""
                    Dim STR_REC As String = ""
                    Dim LID_REF As Long = 0
                    Dim LID_IVA As Long = 0
                    Dim LID_REC As Long = 0

                    ' IVA and surcharge cells hold descriptions, so their IDs are looked up among
                    ' the user's active types with that text. When no description matches,
                    ' whatever LNG_SCALAR returns for an empty result is stored.
                    LID_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 And DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(7, intRep).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    LID_REC = LNG_SCALAR("SELECT ID FROM TBL_AUX_RECARGO WHERE ELIMINADO = 0 AND DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(8, intRep).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    strSQL = " INSERT INTO TBL_PEDIDOS_LINEAS (ID_USUARIO, ID_PEDIDO, ID_REFERENCIA, CODIGO, DESCRIPCION, CANTIDAD, ENTREGADO, PRECIO, IVA, RECARGO, DESCUENTO, ELIMINADO)"
                    strSQL = strSQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                    strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(1, intRep).Value.ToString, 7, 2) & ","
                    strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(2, intRep).Value.ToString, 6, 2) & ","
                    strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(3, intRep).Value.ToString, 6, 2) & ","
                    strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(4, intRep).Value.ToString, 7, 2) & ","
                    strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(5, intRep).Value.ToString, 7, 2) & ","
                    strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(6, intRep).Value.ToString, 2, 2) & ","
                    strSQL = strSQL & LID_IVA & "," & LID_REC & ","
                    strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(9, intRep).Value.ToString, 2, 3) & ",0)"
                    If SQL_QUERY(strSQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                Next

            Case 1
                ' Comma list of the IDs of every line still in the grid, used after the loop to
                ' soft-delete lines the user removed.
                Dim LINEAS_STR_ID As String = ""
                Dim intRep As Integer

                For intRep = 0 To GRID_LINEAS.Rows.Count - 2
                    Dim LID_LINEA As Long
                    Dim LID_REF As Long = 0
                    Dim STR_IVA As String = ""
                    Dim STR_REC As String = ""

                    Dim LID_IVA As Long = 0
                    Dim LID_REC As Long = 0

                    ' Column 0 holds the stored line ID for loaded lines. Rows added in this
                    ' session have Nothing there, which becomes 0, or an explicit 0, so the COUNT
                    ' below finds no match and they are inserted.
                    LID_LINEA = GRID_LINEAS.Rows(intRep).Cells(0).Value

                    LID_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 And DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(7, intRep).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    LID_REC = LNG_SCALAR("SELECT ID FROM TBL_AUX_RECARGO WHERE ELIMINADO = 0 AND DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(8, intRep).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")

                    ' The match is also limited to this order and user, so an ID belonging to
                    ' another order goes down the insert path instead of being updated.
                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_PEDIDOS_LINEAS WHERE ID = " & LID_LINEA & " And ID_PEDIDO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then
                        strSQL = " UPDATE TBL_PEDIDOS_LINEAS SET"
                        strSQL = strSQL & " ID_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(1, intRep).Value.ToString, 7, 2) & ","
                        strSQL = strSQL & " CODIGO = " & SQL_FORMATO(GRID_LINEAS.Item(2, intRep).Value.ToString, 6, 2) & ","
                        strSQL = strSQL & " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(3, intRep).Value.ToString, 6, 2) & ","
                        strSQL = strSQL & " CANTIDAD = " & SQL_FORMATO(GRID_LINEAS.Item(4, intRep).Value.ToString, 7, 2) & ","
                        strSQL = strSQL & " PRECIO = " & SQL_FORMATO(GRID_LINEAS.Item(6, intRep).Value.ToString, 2, 2) & ","
                        strSQL = strSQL & " IVA = " & LID_IVA & ","
                        strSQL = strSQL & " RECARGO = " & LID_REC & ","
                        strSQL = strSQL & " DESCUENTO = " & SQL_FORMATO(GRID_LINEAS.Item(9, intRep).Value.ToString, 2, 3) & ","
                        strSQL = strSQL & " ENTREGADO = " & SQL_FORMATO(GRID_LINEAS.Item(5, intRep).Value.ToString, 7, 2)
                        strSQL = strSQL & " WHERE ID = " & LID_LINEA & " AND ID_USUARIO = " & LID_LOGIN
                        If SQL_QUERY(strSQL, "", "") = False Then
                            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    Else
                        ' The new line's ID comes from OBTENER_ID before an INSERT that does not
                        ' write the ID column. It is added to LINEAS_STR_ID so the soft-delete
                        ' below spares this line, which holds only when it equals the ID the row
                        ' receives.
                        LID_LINEA = OBTENER_ID("TBL_PEDIDOS_LINEAS", "ID")
                        strSQL = " INSERT INTO TBL_PEDIDOS_LINEAS (ID_USUARIO, ID_PEDIDO, ID_REFERENCIA, CODIGO, DESCRIPCION, CANTIDAD, ENTREGADO, PRECIO, IVA, RECARGO, DESCUENTO, ELIMINADO)"
                        strSQL = strSQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                        strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(1, intRep).Value.ToString, 7, 2) & ","
                        strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(2, intRep).Value.ToString, 6, 2) & ","
                        strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(3, intRep).Value.ToString, 6, 2) & ","
                        strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(4, intRep).Value.ToString, 7, 2) & ","
                        strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(5, intRep).Value.ToString, 7, 2) & ","
                        strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(6, intRep).Value.ToString, 2, 2) & ","
                        strSQL = strSQL & LID_IVA & "," & LID_REC & ","
                        strSQL = strSQL & SQL_FORMATO(GRID_LINEAS.Item(9, intRep).Value.ToString, 2, 3) & ",0)"
                        If SQL_QUERY(strSQL, "", "") = False Then
                            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    End If
                    LINEAS_STR_ID = LINEAS_STR_ID & LID_LINEA.ToString & ","
                Next
                If LINEAS_STR_ID <> "" Then
                    LINEAS_STR_ID = LINEAS_STR_ID.Substring(0, Len(LINEAS_STR_ID) - 1)
                    strSQL = "UPDATE TBL_PEDIDOS_LINEAS SET ELIMINADO = 1 WHERE ID_PEDIDO = " & LID_LOCAL & " And ID Not IN (" & LINEAS_STR_ID & ") AND ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(strSQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PEDIDO ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                End If
        End Select

        ' From here on, saves on this form update instead of insert; the print handlers call
        ' GUARDAR to get a stored order with a valid LID_LOCAL.
        INT_ACCION = 1
        Return True
    End Function

    ''' <summary>
    ''' Checks run before any save. It commits the cell being edited, requires a provider and at
    ''' least one line, and fills empty cells with defaults: reference ID and code "", quantity "1",
    ''' delivered "", price "0". GUARDAR can then call ToString on them. Lines without a description
    ''' are rejected. Returns True only when every check passes.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        GRID_LINEAS.EndEdit()

        If COMBO_FORMATO(CMB_PROVEEDOR) = 0 Then
            MsgBox("EL CAMPO PROVEEDOR NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CMB_PROVEEDOR.Focus()
            Return False
        End If


        ' RowCount minus one equal to zero means the grid has only its last row, which the save
        ' loops skip, so there would be nothing to store.
        If GRID_LINEAS.RowCount - 1 = 0 Then
            MsgBox("DEBE INTRODUCIR LINEAS EN EL PEDIDO PARA PODER GUARDARLO... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            GRID_LINEAS.Focus()
            Return False
        End If

        Dim intRep As Integer

        For intRep = 0 To GRID_LINEAS.Rows.Count - 2
            If GRID_LINEAS.Rows(intRep).Cells(1).Value Is Nothing Then
                GRID_LINEAS.Rows(intRep).Cells(1).Value = ""
            End If

            If GRID_LINEAS.Rows(intRep).Cells(2).Value Is Nothing Then
                GRID_LINEAS.Rows(intRep).Cells(2).Value = ""
            End If

            If GRID_LINEAS.Rows(intRep).Cells(4).Value Is Nothing Then
                GRID_LINEAS.Rows(intRep).Cells(4).Value = "1"
            End If


            If GRID_LINEAS.Rows(intRep).Cells(5).Value Is Nothing Then
                GRID_LINEAS.Rows(intRep).Cells(5).Value = ""
            End If

            If GRID_LINEAS.Rows(intRep).Cells(6).Value Is Nothing Then
                GRID_LINEAS.Rows(intRep).Cells(6).Value = "0"
            End If

            ' Under VB's late-bound string comparison a Nothing description also equals "", so an
            ' untouched description cell is rejected too.
            If GRID_LINEAS.Rows(intRep).Cells(3).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Runs after any cell edit and also from RowValidated. Each branch keys on the current cell's
    ''' column, and totals are recomputed at the end in every case.
    ''' </summary>
    Private Sub GRID_LINEAS_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit
        Dim strSQL As String = ""
        ' Reference code typed in column 2: the active reference with that code is found by
        ' comparing upper-cased values. An unknown code stores 0 as reference ID and blanks the
        ' code. For a match, name and price are filled only when empty or zero, keeping user
        ' input. The IVA description is always replaced by the reference's.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            Dim STR_REF As String = GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value
            If STR_REF Is Nothing Then Exit Sub
            strSQL = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND UPPER(CODIGO) = " & SQL_FORMATO(STR_REF, 6, 2).ToString.ToUpper
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                strSQL = strSQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                strSQL = strSQL & " AND ID_USUARIO = " & LID_LOGIN
            End If
            Dim LID_REFERENCIA As Long = LNG_SCALAR(strSQL, "", "")
            GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_REFERENCIA
            If LID_REFERENCIA = 0 Then
                GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
                Exit Sub
            End If

            ' The reference's own description is used only when the name cell is still empty.
            If GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                strSQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    strSQL = strSQL & " AND ID_GRUPO = " & LID_GRUPO
                Else
                    strSQL = strSQL & " AND ID_USUARIO = " & LID_LOGIN
                End If
                GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(strSQL, "", "")
            End If


            If LNG_FILTRO(GRID_LINEAS.Item("bi", GRID_LINEAS.CurrentRow.Index).Value) = 0 Then
                strSQL = "SELECT PVC FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    strSQL = strSQL & " AND ID_GRUPO = " & LID_GRUPO
                Else
                    strSQL = strSQL & " AND ID_USUARIO = " & LID_LOGIN
                End If
                Dim PVC As Double = DBL_SCALAR(strSQL)
                GRID_LINEAS.Item("bi", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(PVC, 3, 2)
            End If


            strSQL = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                strSQL = strSQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                strSQL = strSQL & " AND ID_USUARIO = " & LID_LOGIN
            End If

            ' The reference stores an IVA type ID. Its rate (VALOR) is read, then the description
            ' of the user's active type with that rate is shown. Example: a reference with IVA
            ' type 3 whose VALOR is 21 shows the description of an active type with VALOR 21, even
            ' if type 3 is deleted.
            Dim LID_IVA As Long = LNG_SCALAR(strSQL, "", "")
            Dim VAL_IVA As Double = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA)
            Dim STR_IVA As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND VALOR = " & VAL_IVA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA

            If GRID_LINEAS.Item("recargo", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                ' An empty surcharge cell gets the user's default surcharge type (DEFECTO = 1); an
                ' empty discount becomes "0 %".
                GRID_LINEAS.Item("recargo", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_RECARGO WHERE ELIMINADO = 0 AND DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN, "", "")
            End If

            If GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0 %"
            End If


        End If

        ' Quantity is compared as text: "", "0" and "00" are reset to "1".
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            If GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "" Or GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0" Or GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00" Then
                GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            End If
        End If

        ' Delivered becomes "0" when blank and is capped at the quantity ordered. Quantity 5 with
        ' delivered 7 shows a message and sets delivered back to 5.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            If GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = "" Or GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = "0" Then
                GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = "0"
            End If
            If CLng(GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value) > CLng(GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value) Then
                MsgBox("La cantidad entregada no puede ser superior a la cantidad pedida")
                GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value
            End If
        End If

        ' Price: Nothing or "-" becomes a zero amount followed by SIMBOLO; anything else is
        ' reformatted through STR_FORMATO.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 6 Then
            If GRID_LINEAS.Item("bi", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Or GRID_LINEAS.Item("bi", GRID_LINEAS.CurrentRow.Index).Value = "-" Then
                GRID_LINEAS.Item("bi", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
            Else
                GRID_LINEAS.Item("bi", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS.Item("bi", GRID_LINEAS.CurrentRow.Index).Value, 3, 2)
            End If
        End If


        CALCULAR_TOTALES()
    End Sub

    ''' <summary>
    ''' Recomputes all totals from the grid and writes them to the total boxes. It also sets the
    ''' delivered checkbox, overwriting a manual tick. Per line: base is price times quantity;
    ''' discount is base times discount percent / 100; IVA and surcharge are taken on base minus
    ''' discount. Line total is base plus IVA plus surcharge minus discount.
    ''' </summary>
    Private Sub CALCULAR_TOTALES()
        Dim STR_CALCULO As String = ""
        Dim PEDIDO_TOTAL As Double = 0
        Dim PEDIDO_FILA As Double = 0
        Dim PEDIDO_FILA_BI As Double = 0
        Dim PEDIDO_SUMA_BI As Double = 0
        Dim PEDIDO_FILA_IVA As Double = 0
        Dim PEDIDO_SUMA_IVA As Double = 0
        Dim PEDIDO_FILA_REC As Double = 0
        Dim PEDIDO_SUMA_REC As Double = 0
        Dim PEDIDO_DTO As Double = 0
        Dim PEDIDO_SUMA_DTO As Double = 0
        Dim PED_PEDIDO As Long = 0
        Dim PED_PEDIDO_SUMA As Long = 0
        Dim PED_ENTREGADO As Long = 0
        Dim PED_ENTREGADO_SUMA As Long = 0

        ' Fewer than two rows means only the entry row remains, so the boxes are cleared instead
        ' of showing zeros.
        If GRID_LINEAS.RowCount < 2 Then
            TXT_TOTAL.Text = ""
            TXT_SUMA_BI.Text = ""
            TXT_SUMA_IVA.Text = ""
            TXT_SUMA_REC.Text = ""
            TXT_SUMA_DTO.Text = ""
            TXT_PEDIDO.Text = ""
            TXT_ENTREGADO.Text = ""
            Exit Sub
        End If

        Dim intRep As Integer

        For intRep = 0 To GRID_LINEAS.Rows.Count - 2
            Dim PORC_IVA As Double = 0
            Dim PORC_REC As Double = 0
            ' Rates are read by DBL_FILTRO from the description text in columns 7 and 8, not from
            ' the type tables.
            PORC_IVA = DBL_FILTRO(GRID_LINEAS.Rows(intRep).Cells(7).Value)
            PORC_REC = DBL_FILTRO(GRID_LINEAS.Rows(intRep).Cells(8).Value)
            ' Quantity passes through LNG_FILTRO as a whole number. Worked example: price 10 and
            ' quantity 3 give base 30; discount 10 gives 3. With rates 21 and 5.2 read from the
            ' cells, IVA = 27 × 21 / 100 = 5.67, surcharge = 27 × 5.2 / 100 = 1.404. Line total =
            ' 30 + 5.67 + 1.404 − 3 = 34.074.
            PEDIDO_FILA_BI = DBL_FILTRO(GRID_LINEAS.Rows(intRep).Cells(6).Value) * LNG_FILTRO(CStr(GRID_LINEAS.Rows(intRep).Cells(4).Value))
            PEDIDO_SUMA_BI += PEDIDO_FILA_BI

            PEDIDO_DTO = PEDIDO_FILA_BI * DBL_FILTRO(CStr(GRID_LINEAS.Rows(intRep).Cells(9).Value)) / 100
            PEDIDO_SUMA_DTO += PEDIDO_DTO

            PEDIDO_FILA_IVA = (PEDIDO_FILA_BI - PEDIDO_DTO) * PORC_IVA / 100
            PEDIDO_SUMA_IVA += PEDIDO_FILA_IVA

            PEDIDO_FILA_REC = (PEDIDO_FILA_BI - PEDIDO_DTO) * PORC_REC / 100
            PEDIDO_SUMA_REC += PEDIDO_FILA_REC

            PEDIDO_FILA = PEDIDO_FILA_BI + PEDIDO_FILA_IVA + PEDIDO_FILA_REC - PEDIDO_DTO
            PEDIDO_TOTAL += PEDIDO_FILA


            PED_PEDIDO = LNG_FILTRO(CStr(GRID_LINEAS.Rows(intRep).Cells(4).Value))
            PED_PEDIDO_SUMA += PED_PEDIDO

            PED_ENTREGADO = LNG_FILTRO(CStr(GRID_LINEAS.Rows(intRep).Cells(5).Value))
            PED_ENTREGADO_SUMA += PED_ENTREGADO
        Next

        ' The order counts as delivered when total delivered units equal total ordered units over
        ' all lines. Lines ordering 5 and 3 with 5 and 3 delivered give 8 = 8 and tick the box.
        If PED_PEDIDO_SUMA = PED_ENTREGADO_SUMA Then
            CHK_ENTREGADO.Checked = True
        Else
            CHK_ENTREGADO.Checked = False
        End If

        TXT_PEDIDO.Text = STR_FORMATO(PED_PEDIDO_SUMA.ToString, 7, 2)
        TXT_ENTREGADO.Text = STR_FORMATO(PED_ENTREGADO_SUMA.ToString, 7, 2)


        TXT_SUMA_BI.Text = STR_FORMATO(PEDIDO_SUMA_BI.ToString, 3, 2)
        TXT_SUMA_IVA.Text = STR_FORMATO(PEDIDO_SUMA_IVA.ToString, 3, 2)
        TXT_SUMA_REC.Text = STR_FORMATO(PEDIDO_SUMA_REC.ToString, 3, 2)
        TXT_SUMA_DTO.Text = STR_FORMATO(PEDIDO_SUMA_DTO.ToString, 3, 2)
        TXT_TOTAL.Text = STR_FORMATO(PEDIDO_TOTAL.ToString, 3, 2)
    End Sub

    ''' <summary>
    ''' Grid data errors, such as a cell value missing from a combo column's list, are suppressed
    ''' instead of raising an exception.
    ''' </summary>
    Private Sub GRID_LINEAS_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles GRID_LINEAS.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>
    ''' Configures the editing control the grid hands out for each cell. The grid reuses the same
    ''' control across cells, so autocomplete is switched on for column 2 (from LISTA_REFERENCIAS)
    ''' and explicitly off elsewhere. Each handler is removed before being added, so it is attached
    ''' once.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim MyTextBox As TextBox = DirectCast(e.Control, TextBox)

            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                MyTextBox.AutoCompleteCustomSource = LISTA_REFERENCIAS
                MyTextBox.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                MyTextBox.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else
                MyTextBox.AutoCompleteCustomSource = Nothing
                MyTextBox.AutoCompleteMode = AutoCompleteMode.None
                MyTextBox.AutoCompleteSource = AutoCompleteSource.None
            End If
            RemoveHandler MyTextBox.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler MyTextBox.KeyPress, AddressOf VALIDAR_KEYPRESS

            RemoveHandler MyTextBox.KeyDown, AddressOf VALIDAR_KEYDOWN
            AddHandler MyTextBox.KeyDown, AddressOf VALIDAR_KEYDOWN
        End If

        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            Dim cbo As DataGridViewComboBoxEditingControl = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
            ' Combo cells get a selection-change handler that recomputes totals; removing it first
            ' keeps one subscription.
            RemoveHandler cbo.SelectedIndexChanged, New EventHandler(AddressOf VALIDAR_SelectedValueChanged)
            AddHandler cbo.SelectedIndexChanged, New EventHandler(AddressOf VALIDAR_SelectedValueChanged)
        End If

    End Sub

    Private Sub VALIDAR_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim cb As ComboBox = CType(sender, ComboBox)
        CALCULAR_TOTALES()
        ' Detaching after the first change limits it to one recompute. EditingControlShowing
        ' attaches it again the next time a combo cell is edited.
        RemoveHandler cb.SelectedIndexChanged, New EventHandler(AddressOf VALIDAR_SelectedValueChanged)
    End Sub

    ''' <summary>
    ''' F2 in the description column (3) opens a reference search filtered by the typed text. After
    ''' a pick, unlike CellEndEdit, code, name, price, IVA, surcharge and discount are overwritten;
    ''' quantity and delivered get defaults only when empty.
    ''' </summary>
    Private Sub VALIDAR_KEYDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If GRID_LINEAS.CurrentCell.ColumnIndex <> 3 Then Exit Sub
        Select Case e.KeyCode
            Case Keys.F2
                ' The edit is committed first so the cell holds the text just typed.
                GRID_LINEAS.EndEdit()
                If GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Exit Sub
                Dim STR_BUSCAR As String = STR_FILTRO(GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value)
                Dim STR_LISTADO As String = ""

                ' Activity 4 or 8 adds TALLA to the search columns. Both queries list the user's
                ' active references whose description contains the search text.
                Select Case LID_ACTIVIDAD
                    Case 4, 8 ' BOUTIQUE, ZAPATERIA
                        STR_LISTADO = "SELECT ID, CODIGO, DESCRIPCION, TALLA, MARCA, PVC, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND DESCRIPCION LIKE '%" & STR_BUSCAR & "%' "
                        STR_LISTADO = STR_LISTADO & " And ID_USUARIO = " & LID_LOGIN
                    Case Else
                        STR_LISTADO = "Select ID, CODIGO, DESCRIPCION, MARCA, PVC, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 And DESCRIPCION Like '%" & STR_BUSCAR & "%' "
                        STR_LISTADO = STR_LISTADO & " AND ID_USUARIO = " & LID_LOGIN
                End Select
                ' FRM_SELECCION gets the query and a title. The chosen ID is read from its
                ' ID_BUSCADO after FICHA returns; 0 or less leaves the row untouched.
                FRM_SELECCION.FICHA(STR_LISTADO, "BUSCAR REFERENCIA")
                Dim LID_ENCONTRADO As Long = FRM_SELECCION.ID_BUSCADO
                If LID_ENCONTRADO > 0 Then
                    Dim LID_IVA As Long
                    Dim VAL_IVA As Double
                    Dim PVC As Double
                    Dim COD_REFERENCIA As String
                    Dim DESC_REFERENCIA As String
                    Dim STR_IVA As String
                    Dim STR_REC As String

                    STR_LISTADO = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_ENCONTRADO
                    If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                        STR_LISTADO = STR_LISTADO & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_LISTADO = STR_LISTADO & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    LID_IVA = LNG_SCALAR(STR_LISTADO, "", "")
                    VAL_IVA = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA)

                    STR_LISTADO = "SELECT PVC FROM TBL_REFERENCIAS WHERE ID = " & LID_ENCONTRADO
                    If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                        STR_LISTADO = STR_LISTADO & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_LISTADO = STR_LISTADO & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    PVC = DBL_SCALAR(STR_LISTADO)

                    GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_ENCONTRADO

                    STR_LISTADO = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & LID_ENCONTRADO
                    If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                        STR_LISTADO = STR_LISTADO & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_LISTADO = STR_LISTADO & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_LISTADO, "", "")


                    STR_LISTADO = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_ENCONTRADO
                    If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                        STR_LISTADO = STR_LISTADO & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_LISTADO = STR_LISTADO & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_LISTADO, "", "")

                    If GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                        GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
                    End If

                    If GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                        GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = "0"
                    End If

                    GRID_LINEAS.Item("bi", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(PVC, 3, 2)

                    ' The IVA description is looked up by rate, as in CellEndEdit, so an active
                    ' type with the same VALOR is shown.
                    STR_IVA = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND VALOR = " & VAL_IVA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA


                    GRID_LINEAS.Item("recargo", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_RECARGO WHERE ELIMINADO = 0 AND DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN, "", "")

                    GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0 %"

                    CALCULAR_TOTALES()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Key filter for the cell TextBox; setting KeyChar to Chr(0) drops the key. Quantity and
    ''' delivered (4, 5) accept digits, backspace and a minus sign only as the first character.
    ''' Price (6) turns "." into the decimal ",", allows one comma and not at the start. Typing
    ''' "12.5" yields "12,5", and a second comma is dropped.
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Or GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            If Not IsNumeric(e.KeyChar) And Not e.KeyChar = vbBack And e.KeyChar <> "-" Then
                e.KeyChar = Chr(0)
            End If

            If e.KeyChar = "-" Then
                If CType(sender, TextBox).Text.Length > 0 Then
                    e.KeyChar = Chr(0)
                End If
            End If
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 6 Then
            If e.KeyChar = "." Then
                e.KeyChar = ","
            End If

            If Not IsNumeric(e.KeyChar) And Not e.KeyChar = vbBack And e.KeyChar <> "," And e.KeyChar <> Chr(3) Then
                e.KeyChar = Chr(0)
            End If

            If e.KeyChar = "," Then
                If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = Chr(0)
                If InStr(CType(sender, TextBox).Text, CType(e.KeyChar, String)) > 0 Then
                    e.KeyChar = Chr(0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts defaults into a new line's empty cells. The default IVA and surcharge are queried
    ''' before the check on column 0. Rows added by CARGAR_LINEAS and CMD_REFERENCIA_Click carry a
    ''' value there (line ID or 0) and keep their data. The defaults go into CurrentRow, not the row
    ''' given by e.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded
        If GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub
        Dim STR_IVA As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN, "", "")
        Dim STR_REC As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_RECARGO WHERE ELIMINADO = 0 AND DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN, "", "")
        If GRID_LINEAS.Item("id", GRID_LINEAS.CurrentRow.Index).Value Is Nothing = False Then Exit Sub

        If GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
        End If


        If GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS.Item("entregado", GRID_LINEAS.CurrentRow.Index).Value = "0"
        End If

        If GRID_LINEAS.Item("bi", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS.Item("bi", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
        End If


        If GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA
        End If

        If GRID_LINEAS.Item("recargo", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS.Item("recargo", GRID_LINEAS.CurrentRow.Index).Value = STR_REC
        End If

        If GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0 %"
        End If
    End Sub

    ''' <summary>
    ''' Removing rows changes the totals. Any exception during the recompute is swallowed.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GRID_LINEAS.RowsRemoved
        Try
            CALCULAR_TOTALES()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Replays the end-of-edit logic when leaving a row, so the current column's rule and the
    ''' totals run again even without an edit.
    ''' </summary>
    Private Sub GRID_LINEAS_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles GRID_LINEAS.RowValidated
        GRID_LINEAS_CellEndEdit(sender, e)
    End Sub

    ''' <summary>
    ''' Creates a due-date record from the order: validate, save, then reserve the next due-date ID.
    ''' GUARDAR_VENCIMIENTO takes the same ID for its insert, and the form opened afterwards shows
    ''' that record. The order form closes only on success. If a live due date already exists, a
    ''' message appears and the form stays open.
    ''' </summary>
    Private Sub CMD_VENCIMIENTO_Click(sender As Object, e As EventArgs) Handles CMD_VENCIMIENTO.Click

        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                Dim LID_VTO As Long = OBTENER_ID("TBL_VENCIMIENTOS_CABECERAS", "ID")
                If GUARDAR_VENCIMIENTO() Then
                    MsgBox("VENCIMIENTO CREADO CORRECTAMENTE")
                    FRM_VENCIMIENTOS_DETALLE.Ficha(1, LID_VTO)
                    Me.Dispose()
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Builds the due-date record in four statements: the header, lines copied from the stored
    ''' order lines, totals, then the link back in the order's VTO column. Each step returns False
    ''' with a message when it fails, and the earlier steps stay written. It refuses when the order
    ''' already links to a due date not marked deleted; a deleted one can be replaced.
    ''' </summary>
    Private Function GUARDAR_VENCIMIENTO() As Boolean
        Dim strSQL As String = ""

        Dim LID_VTO_FROM_PED As Long = LNG_SCALAR("SELECT VTO FROM TBL_PEDIDOS_CABECERAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")


        If LID_VTO_FROM_PED > 0 And LNG_SCALAR("SELECT ELIMINADO FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID = " & LID_VTO_FROM_PED & " AND ID_USUARIO = " & LID_LOGIN, "", "") = 0 Then
            MsgBox("YA SE HA CREADO UN VENCIMENTO A PARTIR DEL PEDIDO A PROVEEDOR")
            Return False
        End If


        Dim LID_VTO As Long = OBTENER_ID("TBL_VENCIMIENTOS_CABECERAS", "ID")

        strSQL = " INSERT INTO TBL_VENCIMIENTOS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, PROVEEDOR, PAGADO, ELIMINADO) "
        strSQL = strSQL & " VALUES (" & LID_LOGIN & ","
        ' The number is "PED:" plus the order number, for example "PED:00000042". Date and time
        ' are the moment of creation; PAGADO and ELIMINADO start at 0.
        strSQL = strSQL & SQL_FORMATO("PED:" & TXT_NUMERO.Text, 6, 2) & ","
        strSQL = strSQL & SQL_FORMATO(Today.ToShortDateString(), 1, 2) & ","
        strSQL = strSQL & SQL_FORMATO(Now.ToShortTimeString(), 5, 2) & ","
        strSQL = strSQL & COMBO_FORMATO(CMB_PROVEEDOR) & ","
        strSQL = strSQL & "0,0)"
        If SQL_QUERY(strSQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE VENCIMIENTO...", MsgBoxStyle.Exclamation)
            Return False
        End If


        strSQL = " INSERT INTO TBL_VENCIMIENTOS_LINEAS (ID_USUARIO, ID_VENCIMIENTO, CANTIDAD, DESCRIPCION, PRECIO, IVA, RECARGO, DESCUENTO, ELIMINADO)"
        ' Lines are copied from the stored active order lines, which is why the order is saved
        ' first. IVA and RECARGO are copied as type IDs, not descriptions.
        strSQL = strSQL & " SELECT " & LID_LOGIN & "," & LID_VTO & ", A.CANTIDAD, A.DESCRIPCION, A.PRECIO, A.IVA, A.RECARGO, A.DESCUENTO, 0"
        strSQL = strSQL & " FROM TBL_PEDIDOS_LINEAS AS A "
        strSQL = strSQL & " WHERE A.ELIMINADO = 0 AND A.ID_PEDIDO = " & LID_LOCAL

        If SQL_QUERY(strSQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE VENCIMIENTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Totals come from the total boxes as last computed by CALCULAR_TOTALES.
        strSQL = "INSERT INTO TBL_VENCIMIENTOS_TOTALES (ID_USUARIO, ID_VENCIMIENTO, BASE_IMP, IVA, RECARGO, DESCUENTO, TOTAL) VALUES("
        strSQL = strSQL & LID_LOGIN & "," & LID_VTO & ","
        strSQL = strSQL & SQL_FORMATO(TXT_SUMA_BI.Text, 2, 2) & ","
        strSQL = strSQL & SQL_FORMATO(TXT_SUMA_IVA.Text, 2, 2) & ","
        strSQL = strSQL & SQL_FORMATO(TXT_SUMA_REC.Text, 2, 2) & ","
        strSQL = strSQL & SQL_FORMATO(TXT_SUMA_DTO.Text, 2, 2) & ","
        strSQL = strSQL & SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ")"
        If SQL_QUERY(strSQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE VENCIMIENTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If


        ' This VTO value is what CARGAR shows as the due-date label and what blocks creating a
        ' second due date.
        strSQL = "UPDATE TBL_PEDIDOS_CABECERAS SET VTO = " & LID_VTO & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        If SQL_QUERY(strSQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE VENCIMIENTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Opens the linked due-date record, then re-checks it after the call returns. The label
    ''' reappears only when ELIMINADO still reads 0, so a deletion made in that form hides the link.
    ''' </summary>
    Private Sub LBL_VTO_Click(sender As Object, e As EventArgs) Handles LBL_VTO.Click
        Dim LID_VTO As Long = LNG_FILTRO(LBL_VTO.Tag)
        If LID_VTO > 0 Then
            FRM_VENCIMIENTOS_DETALLE.Ficha(1, LID_VTO)
            LBL_VTO.Visible = False
            LBL_VTO.Tag = ""

            If LNG_SCALAR("SELECT ELIMINADO FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID = " & LID_VTO & " AND ID_USUARIO = " & LID_LOGIN, "", "") = 0 Then
                Dim STR_NUMERO As String = STR_SCALAR("SELECT NUMERO FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID = " & LID_VTO & " AND ID_USUARIO = " & LID_LOGIN, "", "")

                LBL_VTO.Visible = True
                LBL_VTO.Tag = LID_VTO
                LBL_VTO.Text = "Vencimiento: " & STR_NUMERO
            End If

        End If
    End Sub

    ''' <summary>
    ''' Lets the user create a reference and adds it as a new line. The next reference ID is
    ''' reserved before the form opens. Afterwards the highest active ID in scope is compared with
    ''' it, and only an equal value counts as a new reference, so cancelling adds no line.
    ''' </summary>
    Private Sub CMD_REFERENCIA_Click(sender As Object, e As EventArgs) Handles CMD_REFERENCIA.Click
        Dim strSQL As String = ""
        Dim LID As Long = OBTENER_ID("TBL_REFERENCIAS", "ID")

        FRM_REFERENCIAS_DETALLE.Ficha(2, 0)
        ' CARGA_REFERENCIAS runs on a separate thread while this method goes on with its own
        ' queries.
        Dim thr As Threading.Thread = New Threading.Thread(AddressOf CARGA_REFERENCIAS)
        thr.Start()

        strSQL = "SELECT MAX(ID) FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
            strSQL = strSQL & " AND ID_GRUPO = " & LID_GRUPO
        Else
            strSQL = strSQL & " AND ID_USUARIO = " & LID_LOGIN
        End If
        Dim LID_ULTIMA As Long = LNG_SCALAR(strSQL, "", "")

        If LID = LID_ULTIMA Then
            Dim STR_REFERENCIA As String
            Dim STR_DESCRIPCION As String
            Dim PVC As String
            Dim LID_IVA As Long
            Dim VAL_IVA As Double
            Dim STR_IVA As String
            Dim STR_RECARGO As String

            strSQL = "Select IVA FROM TBL_REFERENCIAS WHERE ID = " & LID
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                strSQL = strSQL & " And ID_GRUPO = " & LID_GRUPO
            Else
                strSQL = strSQL & " And ID_USUARIO = " & LID_LOGIN
            End If


            LID_IVA = LNG_SCALAR(strSQL, "", "")
            VAL_IVA = DBL_SCALAR("Select VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA)

            strSQL = "Select CODIGO FROM TBL_REFERENCIAS WHERE ID = " & LID
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                strSQL = strSQL & " And ID_GRUPO = " & LID_GRUPO
            Else
                strSQL = strSQL & " And ID_USUARIO = " & LID_LOGIN
            End If

            STR_REFERENCIA = STR_SCALAR(strSQL, "", "")

            strSQL = "Select DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                strSQL = strSQL & " And ID_GRUPO = " & LID_GRUPO
            Else
                strSQL = strSQL & " And ID_USUARIO = " & LID_LOGIN
            End If

            STR_DESCRIPCION = STR_SCALAR(strSQL, "", "")

            strSQL = "Select PVC FROM TBL_REFERENCIAS WHERE ID = " & LID
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                strSQL = strSQL & " And ID_GRUPO = " & LID_GRUPO
            Else
                strSQL = strSQL & " And ID_USUARIO = " & LID_LOGIN
            End If


            PVC = STR_FORMATO(STR_SCALAR(strSQL, "", ""), 3, 2)
            STR_IVA = STR_SCALAR("Select DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND VALOR = " & VAL_IVA & " And ID_USUARIO = " & LID_LOGIN, "", "")
            STR_RECARGO = STR_SCALAR("Select DESCRIPCION FROM TBL_AUX_RECARGO WHERE ELIMINADO = 0 And DEFECTO = 1 And ID_USUARIO = " & LID_LOGIN, "", "")
            ' The row carries 0 as line ID, so RowsAdded leaves it alone and GUARDAR inserts it.
            ' Quantity is 1, delivered 0, discount "0".
            Me.GRID_LINEAS.Rows.Add(0, LID, STR_REFERENCIA, STR_DESCRIPCION, "1", "0", PVC, STR_IVA, STR_RECARGO, "0")
            CALCULAR_TOTALES()
        End If


    End Sub

    ''' <summary>
    ''' Refreshes the shared reference list, which is the autocomplete source for column 2, and the
    ''' reference table. Runs on the thread started by CMD_REFERENCIA_Click.
    ''' </summary>
    Private Sub CARGA_REFERENCIAS()
        LISTA_REFERENCIAS = RECARGAR_REFERENCIAS()
        DT_REFERENCIAS = DTT_REFERENCIAS_CARGA()
    End Sub

    Private Sub TXT_DTO_KeyPress(sender As Object, e As KeyPressEventArgs)

        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = vbBack And e.KeyChar <> "," And e.KeyChar <> Chr(3) Then
            e.KeyChar = Chr(0)
        End If

        If e.KeyChar = "," Then
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = Chr(0)
            If InStr(CType(sender, TextBox).Text, ",") > 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    Private Sub TXT_DTO_KeyUp(sender As Object, e As KeyEventArgs)
        CALCULAR_TOTALES()
    End Sub

    ''' <summary>
    ''' Printing needs a stored order: validation and save run first, then the report is filtered to
    ''' this order's ID.
    ''' </summary>
    Private Sub ImprimirPedidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirPedidoToolStripMenuItem.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub
        INT_ACCION = 1
        FRM_REPORTS.Ficha("PEDIDO PROVEEDOR.RPT", "{CS_REPORT_PEDIDOS.ID} = " & LID_LOCAL)

    End Sub

    ''' <summary>
    ''' Rebuilds the user's label queue from the saved lines and prints it. The queue is emptied for
    ''' this user, then one row per ordered unit is inserted. Quantity 3 adds three label rows; 0 or
    ''' less adds none. The printed price is the reference's PVP, not the line price.
    ''' </summary>
    Private Sub ImprimirEtiquetasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirEtiquetasToolStripMenuItem.Click
        Dim strSQL As String = ""
        Dim intRep As Integer

        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        strSQL = "DELETE FROM TBL_REFERENCIAS_IMPRIMIR WHERE ID_USUARIO = " & LID_LOGIN
        SQL_QUERY(strSQL, "", "")

        For intRep = 0 To GRID_LINEAS.Rows.Count - 2
            ' Reference ID, quantity, code and description come from grid columns 1 to 4.
            Dim LID_ID As Long = LNG_FILTRO(GRID_LINEAS.Item(1, intRep).Value.ToString)
            Dim LID_CANT As Long = LNG_FILTRO(GRID_LINEAS.Item(4, intRep).Value.ToString)
            Dim STR_CODIGO As String = STR_FILTRO(GRID_LINEAS.Item(2, intRep).Value.ToString)
            Dim STR_DESC As String = STR_FILTRO(GRID_LINEAS.Item(3, intRep).Value.ToString)
            strSQL = "Select PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_ID
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                strSQL = strSQL & " And ID_GRUPO = " & LID_GRUPO
            Else
                strSQL = strSQL & " And ID_USUARIO = " & LID_LOGIN
            End If
            Dim PVP As String = DBL_SCALAR(strSQL)

            For i As Integer = 1 To LID_CANT
                strSQL = "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_USUARIO, Id_referencia, CODIGO, DESCRIPCION, PVP) VALUES ("
                strSQL = strSQL & LID_LOGIN & "," & LID_ID & ","
                strSQL = strSQL & SQL_FORMATO(STR_CODIGO, 6, 2) & ","
                strSQL = strSQL & SQL_FORMATO(STR_DESC, 6, 2) & ","
                strSQL = strSQL & SQL_FORMATO(PVP, 2, 2) & ")"
                ' The return values of the queue inserts are not checked; the report shows
                ' whatever rows were written.
                SQL_QUERY(strSQL, "", "")
            Next
        Next

        Dim STR_REPORT As String = ""
        ' The label template is read per user from TBL_DATOS_CONTROL, and its name picks the
        ' report file. An empty name uses the same report as the first listed case, and two
        ' templates also vary by LID_ACTIVIDAD. A name not listed leaves STR_REPORT empty.
        Dim LID_PLANTILLA As Long = LNG_SCALAR("SELECT ETIQUETAS FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, "", "")
        Dim PLANTILLA As String = STR_SCALAR("Select NOMBRE From TBL_AUX_ETIQUETAS WHERE ID = " & LID_PLANTILLA, "", "")
        Select Case PLANTILLA
            Case "COPYLAR HC3512", ""
                STR_REPORT = "ETIQUETAS REFERENCIAS (COPYLAR).RPT"
            Case "APLI 1282"
                STR_REPORT = "ETIQUETAS REFERENCIAS (APLI 1282).RPT"
            Case "APLI 10199 LASER"
                STR_REPORT = "ETIQUETAS REFERENCIAS (APLI 10199) L.RPT"
            Case "APLI 10199 TINTA"
                STR_REPORT = "ETIQUETAS REFERENCIAS (APLI 10199) T.RPT"
            Case "APLI 1776 / 1283"
                Select Case LID_ACTIVIDAD
                    Case 3 ' OPTICAS
                        STR_REPORT = "ETIQUETAS REFERENCIAS (APLI 1776).rpt"
                    Case 4, 8 ' BOUTIQUE, ZAPATERIA
                        STR_REPORT = "ETIQUETAS REFERENCIAS 1 (APLI 1776).RPT"
                    Case Else
                        STR_REPORT = "ETIQUETAS REFERENCIAS 2 (APLI 1776).RPT"
                End Select
            Case "APLI 1286"
                Select Case LID_ACTIVIDAD
                    Case 4, 8 ' BOUTIQUE, ZAPATERIA
                        STR_REPORT = "ETIQUETAS REFERENCIAS 1 (APLI 1286).RPT"
                    Case Else
                        STR_REPORT = "ETIQUETAS REFERENCIAS 2 (APLI 1286).RPT"
                End Select
        End Select

        INT_ACCION = 1
        FRM_REPORTS.Ficha(STR_REPORT, "{CS_REPORT_ETIQUETAS_REF.TIPO} = 2")
    End Sub
End Class
