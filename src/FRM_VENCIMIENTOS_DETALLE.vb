Option Explicit On

#Region "Imports"

Imports System.Data.OleDb

#End Region

''' <summary>
''' Edit dialog for one vencimiento record of the logged-in user, made of a header, product lines in
''' GRID_LINEAS, a stored totals row and payment cuotas in GRID_VTO. Callers open it through Ficha,
''' which fills the controls and then blocks in ShowDialog. Save, Print, Add cuota and Duplicate
''' each run VALIDAR_CONTROLES and then GUARDAR before doing anything else, so they act on a record
''' already written to the database.
''' </summary>
Public Class FRM_VENCIMIENTOS_DETALLE

    ''' <summary>
    ''' Mode flag: 1 edits the existing record LID_LOCAL and 2 builds a new one. Ficha sets it, and
    ''' CARGAR_COMBOS, GUARDAR and CMD_ELIMINAR branch on it. A successful GUARDAR switches it to 1,
    ''' so later saves update the record instead of inserting it again.
    ''' </summary>
    Dim INT_ACCION As Integer                           '## ACCION QUE DETERMINA NUEVA FICHA O EDICION
    ''' <summary>
    ''' Header ID of the record shown. It stays 0 for a new record until GUARDAR case 2 assigns it
    ''' from OBTENER_ID. Cuota loading, deletion, printing and duplication all key on this value.
    ''' </summary>
    Dim LID_LOCAL As Long = 0                           '## ID LOCAL DEL REGISTRO
     
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the modal form ends the ShowDialog call in Ficha and returns control to
        ' whoever opened the form.
        Me.Dispose()
    End Sub

    '################################################################################################################################
    'CARGAR LAS OPCIONES DEL FORMULARIO
    Private Sub FRM_VENCIMIENTOS_DETALLE_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Load fires when Ficha calls ShowDialog, so these button states are set after the data is
        ' already loaded. The handler only ever disables buttons, so any button already disabled
        ' by CARGAR or by the caller stays disabled.
        Call MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)

        ' Read-only users lose every button that writes or opens a dependent form. Exit is not
        ' touched here.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
            CMD_AÑADIR.Enabled = False
            CMD_PROVEEDOR.Enabled = False
            CMD_DUPLICAR.Enabled = False
        End If
        ' ELIMINARADMIN blocks deletion only and leaves save and the other actions enabled.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = True Then
            CMD_ELIMINAR.Enabled = False
        End If

    End Sub

    '################################################################################################################################
    'FUNCION PARA CARGAR LA INFORMACION DE LA FICHA EN EL FORMULARIO
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)

        ' Both fields must be set before CARGAR_COMBOS runs. It reads them to pick the provider
        ' and to decide whether deleted VAT and surcharge types are listed.
        INT_ACCION = sACCION
        LID_LOCAL = LID

        ' LIMPIAR runs first, so its defaults (today's date, current time, empty grids) remain
        ' wherever the stored record has nulls or no row is found.
        Call LIMPIAR()
        Call CARGAR_COMBOS()

        ' Mode 1 loads the stored header, lines, totals and cuotas. Mode 2 leaves the form blank
        ' and proposes the next ASIENTO value, taken from OBTENER_ID on that column.
        If sACCION = 1 Then
            Call CARGAR(LID_LOCAL)
        ElseIf sACCION = 2 Then
            TXT_NUMERO.Focus()
            TXT_ASIENTO.Text = OBTENER_ID("TBL_VENCIMIENTOS_CABECERAS", "ASIENTO")
        End If

        ' Blocks until the form is disposed by Exit, Save, Delete or closing the window.
        Me.ShowDialog()

    End Sub

    '################################################################################################################################
    'VACIA LOS CONTROLES DEL FORMULARIO
    Private Sub LIMPIAR()

        TXT_NUMERO.Text = ""
        TXT_OBSERVACIONES.Text = ""
        DTP_FECHA.Value = Today
        DTP_HORA.Value = Now
        ' SelectedValue 0 plus an empty Text leaves no provider selected, which VALIDAR_CONTROLES
        ' rejects before any save.
        CMB_PROVEEDOR.SelectedValue = 0
        CMB_PROVEEDOR.Text = ""
        CHK_PAGADO.Checked = 0
        TXT_ASIENTO.Text = ""
        CMB_TIPO.Text = ""
        GRID_LINEAS.Rows.Clear()
        GRID_VTO.Rows.Clear()
        Call LIMPIAR_TOTALES()

    End Sub

    '################################################################################################################################
    'LIMPIA LOS DATOS DE LOS TOTALES DEL VENCIMIENTO
    Private Sub LIMPIAR_TOTALES()

        ' The boxes are set to empty strings, not zeros. GUARDAR stores these texts through
        ' SQL_FORMATO, so they must be refilled by CALCULAR_TOTALES before saving, which
        ' VALIDAR_CONTROLES does.
        TXT_BASE_IMP.Text = ""
        TXT_IVA.Text = ""
        TXT_TOTAL.Text = ""
        TXT_RECARGO.Text = ""
        TXT_DTO.Text = ""

    End Sub

    '################################################################################################################################
    'CARGAR LOS DATOS NECESARIOS PARA LLENAR LOS COMBOS
    Private Sub CARGAR_COMBOS()

        Dim STR_SQL As String = ""
        Dim LID_PROVEEDOR As Long

        '## COMBO PROVEEDOR/EMPRESA
        Call LLENAR_COMBO(CMB_PROVEEDOR, "SELECT * FROM TBL_PROVEEDORES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " ORDER BY RAZON_SOCIAL", "RAZON_SOCIAL", "ID")
        ' A new record starts with no provider. In edit mode the stored PROVEEDOR is read with a
        ' separate scalar query, because CARGAR has not run yet, and is then selected in the
        ' freshly filled combo.
        If INT_ACCION = 2 Then
            CMB_PROVEEDOR.SelectedValue = 0
        ElseIf INT_ACCION = 1 Then
            LID_PROVEEDOR = DBL_SCALAR("SELECT PROVEEDOR FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID_LOCAL)
            CMB_PROVEEDOR.SelectedValue = LID_PROVEEDOR
        End If

        '## CARGAR COMBO TIPO IVA, EN LA COLUMNA DEL GRID
        '## si la vista es nuevo no muestra eliminados
        STR_SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN
        ' Only a new record hides deleted VAT types. In edit mode they stay listed, so a saved
        ' line that points at a type later marked deleted still finds its description among the
        ' column items and does not trigger a DataError.
        If INT_ACCION = 2 Then
            STR_SQL = STR_SQL & " AND ELIMINADO = 0 "
        End If
        STR_SQL = STR_SQL & " ORDER BY VALOR"
        ' Each section opens its own service proxy. A failure here is swallowed, so the Iva column
        ' is left with no items while the rest of the form keeps loading.
        Try
            Dim TPV_WS As New SoldaVioWs.Services
            TPV_WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim TABLA As DataTable = TPV_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim LECTOR As DataTableReader = TABLA.CreateDataReader
            While LECTOR.Read
                ' Only descriptions are added. GUARDAR looks the numeric ID up again by
                ' description, so descriptions must be unique per user for that lookup to pick the
                ' intended type.
                Iva.Items.Add(LECTOR("DESCRIPCION").ToString)
            End While
            LECTOR.Close()
            TPV_WS.Dispose()
            TPV_WS = Nothing
        Catch ex As Exception
        End Try

        '## CARGAR COMBO RECARGO, EN LA COLUMNA DEL GRID
        '## si la vista es nuevo no muestra eliminados
        STR_SQL = "SELECT * FROM TBL_AUX_RECARGO WHERE ID_USUARIO = " & LID_LOGIN
        ' Same rule as for VAT types: a new record lists only non-deleted surcharges, while edit
        ' mode also lists deleted ones that stored lines may still reference.
        If INT_ACCION = 2 Then
            STR_SQL = STR_SQL & " AND ELIMINADO = 0 "
        End If
        STR_SQL = STR_SQL & " ORDER BY VALOR"
        Try
            Dim TPV_WS As New SoldaVioWs.Services
            TPV_WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim TABLA As DataTable = TPV_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim LECTOR As DataTableReader = TABLA.CreateDataReader
            While LECTOR.Read
                Recargo.Items.Add(LECTOR("DESCRIPCION").ToString)
            End While
            LECTOR.Close()
            TPV_WS.Dispose()
            TPV_WS = Nothing
        Catch ex As Exception
        End Try

    End Sub

#Region "CARGAR DATOS FICHA "

    '################################################################################################################################
    'CARGAR DATOS DE LA FICHA
    Private Sub CARGAR(ByVal LID As Long)

        ' The header is matched by ID and by the logged-in user. If nothing matches, the loop body
        ' never runs and the form keeps the LIMPIAR defaults with empty grids.
        Dim STR_SQL As String = "SELECT * FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN

        Try

            Dim TPV_WS As New SoldaVioWs.Services
            TPV_WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim TABLA As DataTable = TPV_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)

            Dim LECTOR As DataTableReader = TABLA.CreateDataReader
            While LECTOR.Read

                TXT_NUMERO.Text = STR_FORMATO(LECTOR("NUMERO").ToString.Trim, 6)
                ' A null FECHA or HORA keeps the value LIMPIAR set. HORA is reformatted by
                ' STR_FORMATO and parsed back into a DateTime for the time picker.
                If LECTOR("FECHA") IsNot System.DBNull.Value Then DTP_FECHA.Text = STR_FORMATO(LECTOR("FECHA").ToString, 1)
                If LECTOR("HORA") IsNot System.DBNull.Value Then DTP_HORA.Value = DateTime.Parse(STR_FORMATO(LECTOR("HORA").ToString, 5))
                ' The stored PAGADO text is assigned straight to Checked, which relies on the
                ' implicit string-to-Boolean conversion of Visual Basic. Text it cannot convert
                ' throws and lands in the Catch below.
                CHK_PAGADO.Checked = LECTOR("PAGADO").ToString.Trim
                TXT_OBSERVACIONES.Text = STR_FORMATO(LECTOR("OBSERVACIONES").ToString.Trim, 6)
                CMB_TIPO.Text = LECTOR("TIPO").ToString
                TXT_ASIENTO.Text = STR_FORMATO(LECTOR("ASIENTO").ToString, 7)

                ' Lines and cuotas are loaded inside the loop, after the header fields, so they
                ' only appear when a header row was found.
                Call CARGAR_LINEAS(LID)
                Call CARGAR_GRID_VTO(LID)

            End While

            LECTOR.Close()
            TPV_WS.Dispose()
            TPV_WS = Nothing

        Catch EX As Exception
            ' After a failed load, the buttons that would call GUARDAR are disabled, so the partly
            ' filled controls cannot overwrite the stored record.
            MsgBox("ERROR CARGANDO LOS DATOS DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
            CMD_GUARDAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
            CMD_AÑADIR.Enabled = False
            CMD_DUPLICAR.Enabled = False
        End Try

    End Sub

#End Region

#Region "RELACION CUOTAS"

    ' ################################################################################################################################
    ' CARGA EL GRID DE LOS VENCIMIENTOS
    Private Sub CARGAR_GRID_VTO(ByVal LID As Long)

        Dim STR_SQL As String = ""

        Try

            '## cargar los vencimientos aceptados
            STR_SQL = "SELECT * FROM TBL_VENCIMIENTOS_VTO WHERE ELIMINADO = 0 AND ID_VENCIMIENTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            ' Cuotas are read for LID_LOCAL, skipping those flagged ELIMINADO, with the newest
            ' FECHA first.
            STR_SQL = STR_SQL & " ORDER BY FECHA DESC "
            Dim TPV_WS As New SoldaVioWs.Services
            TPV_WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim TABLA As DataTable = TPV_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)

            Dim LECTOR As DataTableReader = TABLA.CreateDataReader

            ' The grid is cleared only after the query succeeded, so on a service error the
            ' previous rows stay on screen.
            GRID_VTO.Rows.Clear()
            '## recorrer las cuotas del vencimiento
            While LECTOR.Read
                ' Column order matters. Column 0 holds the cuota ID read by the double-click and
                ' cell-click handlers, and column 1 holds the "Eliminar" text that
                ' GRID_VTO_CellClick treats as the delete button. The pagado text goes through
                ' CBool, so a value it cannot convert throws and skips the total below.
                GRID_VTO.Rows.Add(
                    LNG_FILTRO(LECTOR("ID").ToString),
                    "Eliminar",
                    STR_FORMATO(LECTOR("FECHA").ToString, 1),
                    STR_FORMATO(LECTOR("IMPORTE").ToString, 3),
                    CBool(LECTOR("pagado").ToString)
                )
            End While

            LECTOR.Close()
            TPV_WS.Dispose()
            TPV_WS = Nothing
            '############################

        Catch EX As Exception
            ' An error leaves TXT_TOTAL_VTO at its previous value, because the sum below is
            ' skipped.
            Exit Sub
        End Try

        '## TOTAL VENCIMIENTO
        Dim DBL_TOTAL As Double = DBL_SCALAR("SELECT SUM(IMPORTE) FROM TBL_VENCIMIENTOS_VTO WHERE ELIMINADO = 0 AND ID_VENCIMIENTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN)
        ' The total comes from a separate SUM query over the same filter, not from adding up the
        ' grid rows. For example, cuotas of 100 and 50,5 show 150,5 after formatting.
        TXT_TOTAL_VTO.Text = STR_FORMATO(DBL_TOTAL.ToString, 3)

    End Sub

#End Region

#Region "CARGAR LINEAS Y TOTALES"

    '################################################################################################################################
    'CARGAR DATOS DE LAS LINEAS
    Private Sub CARGAR_LINEAS(ByVal LID As Long)

        Dim STR_SQL As String = ""

        Try
            ' The LEFT JOINs keep lines whose IVA or RECARGO ID has no matching type. DESC_IVA or
            ' DESC_REC then comes back null and shows as an empty cell.
            STR_SQL = "Select A.*, B.DESCRIPCION As DESC_IVA, C.DESCRIPCION AS DESC_REC FROM TBL_VENCIMIENTOS_LINEAS A "
            STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_TIPO_IVA B On A.IVA = B.ID "
            STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_RECARGO C ON A.RECARGO = C.ID "
            ' Lines flagged ELIMINADO, including those flagged by the NOT IN cleanup in GUARDAR,
            ' are never shown again.
            STR_SQL = STR_SQL & " WHERE(A.ELIMINADO = 0 And A.ID_VENCIMIENTO = " & LID & ")"

            Dim TPV_WS As New SoldaVioWs.Services
            TPV_WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim TABLA As DataTable = TPV_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)

            Dim LECTOR As DataTableReader = TABLA.CreateDataReader

            GRID_LINEAS.Rows.Clear()
            '## recorrer el grid de productos
            While LECTOR.Read
                ' Values go in grid column order: 0 ID, 1 quantity, 2 description, 3 price, 4 VAT
                ' description, 5 surcharge description, 6 discount. GUARDAR and CALCULAR_TOTALES
                ' read cells by these indexes. Because the ID cell is filled, these rows keep
                ' their stored values in RowsAdded.
                GRID_LINEAS.Rows.Add(
                    STR_FORMATO(LECTOR("ID").ToString, 7),
                    STR_FORMATO(LECTOR("CANTIDAD").ToString, 7),
                    LECTOR("DESCRIPCION").ToString,
                    STR_FORMATO(LECTOR("PRECIO").ToString, 3),
                    LECTOR("DESC_IVA").ToString,
                    LECTOR("DESC_REC").ToString,
                    STR_FORMATO(LECTOR("DESCUENTO").ToString, 4)
                )
            End While

            LECTOR.Close()
            TPV_WS.Dispose()
            TPV_WS = Nothing
            '############################

            '## CARGA DE LOS TOTALES
            Call CARGAR_TOTALES(LID)

        Catch EX As Exception
            ' A failure keeps whatever rows were already added and skips loading the totals.
            Exit Sub
        End Try

    End Sub

    '################################################################################################################################
    'CARGAR DATOS DE LOS TOTALES
    Private Sub CARGAR_TOTALES(ByVal LID As Long)

        Dim STR_SQL As String = "SELECT * FROM TBL_VENCIMIENTOS_TOTALES WHERE ID_VENCIMIENTO = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        Try

            Dim TPV_WS As New SoldaVioWs.Services
            TPV_WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim TABLA As DataTable = TPV_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)

            Dim LECTOR As DataTableReader = TABLA.CreateDataReader
            ' The stored totals are shown first. CALCULAR_TOTALES then recomputes all five boxes
            ' from the grid lines, so the figures on screen follow the current lines rather than
            ' the stored row.
            While LECTOR.Read
                TXT_BASE_IMP.Text = STR_FORMATO(LECTOR("BASE_IMP").ToString, 3)
                TXT_IVA.Text = STR_FORMATO(LECTOR("IVA").ToString, 3)
                TXT_RECARGO.Text = STR_FORMATO(LECTOR("RECARGO").ToString, 3)
                TXT_DTO.Text = STR_FORMATO(LECTOR("DESCUENTO").ToString, 3)
                TXT_TOTAL.Text = STR_FORMATO(LECTOR("TOTAL").ToString, 3)
            End While

            LECTOR.Close()
            TPV_WS.Dispose()
            TPV_WS = Nothing

            '## CALCULO DE LOS TOTALES
            Call CALCULAR_TOTALES()

        Catch EX As Exception
        End Try

    End Sub

#End Region

    '################################################################################################################################
    '## GUARDAR LOS DATOS DEL VENCIMIENTO, CABECERAS, TOTALES Y LINEAS
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click

        ' Validation also recomputes the totals, so the values GUARDAR stores match the grid.
        If Not VALIDAR_CONTROLES() Then
            Exit Sub
        End If

        ' The form stays open when saving fails. GUARDAR has already shown the message in that
        ' case.
        If GUARDAR() Then
            Me.Dispose()
        End If

    End Sub

    ' ################################################################################################################################
    ' BOTON BORRAR
    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click

        Dim STR_SQL As String = ""

        '## SI SE VA A BORRAR ENTRAR
        Select Case INT_ACCION
            ' A new record has nothing stored yet, so Delete just closes the form and discards the
            ' input.
            Case 2              '## si el registro no existe borrar no es necesario y salimos 
                Me.Dispose()
            Case 1              '## si el registro existe entonces se elimina  
                '## preguntar antes de borrar 
                If MsgBox("SE VA A ELIMINAR EL VENCIMIENTO. ¿ESTA SEGURO?", vbYesNoCancel, "REGISTRO: " & LID_LOCAL) = vbYes Then

                    'eliminar la cabecera
                    STR_SQL = "UPDATE TBL_VENCIMIENTOS_CABECERAS SET ELIMINADO = 1 "
                    STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    ' Only a Yes answer gets here; No and Cancel do nothing. Only the header row
                    ' is flagged ELIMINADO = 1, while its lines, totals and cuota rows are left as
                    ' they are.
                    If SQL_QUERY(STR_SQL) Then           '## borrado logico del registro "ELIMINADO = TRUE"
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If

                End If
        End Select

    End Sub

    '################################################################################################################################
    'BOTON PARA CREAR UN PROVEEDOR NUEVO
    Private Sub CMD_PROVEEDOR_NUEVO(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PROVEEDOR.Click

        '## creamos la ficha nueva y al salir de la misma 
        '## cargamos la lista de proveedores
        FRM_PROVEEDORES_DETALLE.Ficha(2, 0)
        ' Once Ficha on the provider form returns, the provider list is refilled so that a
        ' provider just created can be selected.
        Call LLENAR_COMBO(CMB_PROVEEDOR, "SELECT * FROM TBL_PROVEEDORES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " ORDER BY RAZON_SOCIAL", "RAZON_SOCIAL", "ID")

    End Sub

    '################################################################################################################################
    'BOTON PARA IMPRIMIR EL VENCIMIENTO
    Private Sub CMD_IMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_IMPRIMIR.Click

        If Not VALIDAR_CONTROLES() Then
            Exit Sub
        End If

        If GUARDAR() Then
            ' The report reads the database, so the record is saved first. The selection formula
            ' restricts the report to LID_LOCAL, which for a new record is the ID that GUARDAR
            ' just assigned.
            FRM_REPORTS.Ficha("VENCIMIENTO.RPT", "{CS_REPORT_VENCIMIENTOS_RESUMEN.ID} = " & LID_LOCAL)
        End If

    End Sub

    '################################################################################################################################
    ' FUNCION PARA GUARDAR LA FICHA
    Private Function GUARDAR() As Boolean

        Dim STR_SQL As String = ""

        ' GUARDAR writes in three stages: header, totals, then lines. It returns False at the
        ' first failing statement after showing a message, and the stages already written stay in
        ' the database.
        Select Case INT_ACCION
            Case 1          '## ACTUALIZAR REGISTRO

                '## ACTUALIZAR LA TABLA DE VENCIMIENTOS
                STR_SQL = "UPDATE TBL_VENCIMIENTOS_CABECERAS SET"
                ' Each value is converted by SQL_FORMATO using the format code passed with that
                ' column.
                STR_SQL = STR_SQL & " NUMERO = " & SQL_FORMATO(TXT_NUMERO.Text, 6) & ","
                STR_SQL = STR_SQL & " OBSERVACIONES = " & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6) & ","
                STR_SQL = STR_SQL & " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                STR_SQL = STR_SQL & " HORA = " & SQL_FORMATO(DTP_HORA.Text, 5) & ","
                STR_SQL = STR_SQL & " PAGADO = " & BOOL_FORMATO(CHK_PAGADO.Checked) & ","
                STR_SQL = STR_SQL & " TIPO = " & SQL_FORMATO(CMB_TIPO.Text, 6) & ","
                STR_SQL = STR_SQL & " ASIENTO = " & SQL_FORMATO(TXT_ASIENTO.Text, 7) & ","
                STR_SQL = STR_SQL & " PROVEEDOR = " & COMBO_FORMATO(CMB_PROVEEDOR)
                ' The WHERE clause includes ID_USUARIO, so only the logged-in user's row can
                ' change.
                STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

                If Not SQL_QUERY(STR_SQL) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
                    Return False
                End If

            Case 2          '## NUEVO REGISTRO

                ' The ID is fetched before the INSERT, which lists no ID column. LID_LOCAL must
                ' therefore equal the ID the database gives the new header, or the totals and
                ' lines below would attach to a different record.
                LID_LOCAL = OBTENER_ID("TBL_VENCIMIENTOS_CABECERAS", "ID")

                '## insertar un vencimiento nuevo con la información
                STR_SQL = " INSERT INTO TBL_VENCIMIENTOS_CABECERAS (ID_USUARIO, NUMERO, OBSERVACIONES, FECHA, HORA, PROVEEDOR, TIPO, ASIENTO, PAGADO, ELIMINADO)"
                STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_NUMERO.Text, 6) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_FECHA.Text, 1) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_HORA.Text, 5) & ","
                STR_SQL = STR_SQL & COMBO_FORMATO(CMB_PROVEEDOR) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(CMB_TIPO.Text, 6) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_ASIENTO.Text, 7) & ","
                STR_SQL = STR_SQL & BOOL_FORMATO(CHK_PAGADO.Checked) & ",0)"

                If Not SQL_QUERY(STR_SQL) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
                    Return False
                End If

        End Select

        '## INSERTAR Y/O ACTUALIZAR LA TABLA DE TOTALES DEL VENCIMIENTO
        '## comprobar si existen totales para ese vencimiento 
        If LNG_SCALAR("SELECT COUNT(*) FROM TBL_VENCIMIENTOS_TOTALES WHERE ID_VENCIMIENTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN) > 0 Then
            ' Totals are an upsert: an existing row for this vencimiento is updated, otherwise one
            ' is inserted, so repeated saves do not add further totals rows.
            STR_SQL = "UPDATE TBL_VENCIMIENTOS_TOTALES SET"
            ' These are the texts that CALCULAR_TOTALES wrote during validation, converted back by
            ' SQL_FORMATO with code 2.
            STR_SQL = STR_SQL & " BASE_IMP = " & SQL_FORMATO(TXT_BASE_IMP.Text, 2) & ","
            STR_SQL = STR_SQL & " IVA = " & SQL_FORMATO(TXT_IVA.Text, 2) & ","
            STR_SQL = STR_SQL & " RECARGO = " & SQL_FORMATO(TXT_RECARGO.Text, 2) & ","
            STR_SQL = STR_SQL & " DESCUENTO = " & SQL_FORMATO(TXT_DTO.Text, 2) & ","
            STR_SQL = STR_SQL & " TOTAL = " & SQL_FORMATO(TXT_TOTAL.Text, 2)
            STR_SQL = STR_SQL & " WHERE ID_VENCIMIENTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        Else
            STR_SQL = "INSERT INTO TBL_VENCIMIENTOS_TOTALES (ID_USUARIO, ID_VENCIMIENTO, BASE_IMP, IVA, RECARGO, DESCUENTO, TOTAL)"
            STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_BASE_IMP.Text, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_IVA.Text, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_RECARGO.Text, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_DTO.Text, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_TOTAL.Text, 2) & ")"
        End If

        If Not SQL_QUERY(STR_SQL) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        '## GUARDAR LAS LINEAS DEL VENCIMIENTO
        Select Case INT_ACCION
            Case 2
                ' Rows.Count - 2 stops before the grid's trailing empty new-row. For example,
                ' three rows on screen means indexes 0 and 1 are saved.
                For I = 0 To GRID_LINEAS.Rows.Count - 2
                    ' Type IDs are looked up by description among non-deleted types, which is the
                    ' same set the Iva and Recargo columns list for a new record.
                    Dim LID_IVA As Long = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 " & " AND DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(4, I).Value.ToString, 6) & " AND ID_USUARIO = " & LID_LOGIN)
                    Dim LID_RECARGO As Long = LNG_SCALAR("SELECT ID FROM TBL_AUX_RECARGO WHERE ELIMINADO = 0 AND DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(5, I).Value.ToString, 6) & " AND ID_USUARIO = " & LID_LOGIN)
                    STR_SQL = " INSERT INTO TBL_VENCIMIENTOS_LINEAS (ID_USUARIO, ID_VENCIMIENTO, CANTIDAD, DESCRIPCION, PRECIO, IVA, RECARGO, DESCUENTO, ELIMINADO)"
                    STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(1, I).Value.ToString, 7) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(2, I).Value.ToString, 6) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(3, I).Value.ToString, 2) & ","
                    STR_SQL = STR_SQL & LID_IVA & ","
                    STR_SQL = STR_SQL & LID_RECARGO & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(6, I).Value.ToString, 2, 3) & ",0)"

                    If Not SQL_QUERY(STR_SQL) Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                Next

            Case 1

                Dim STR_NO_IN As String = ""

                ' In edit mode, each grid row is updated when its ID cell names a stored line of
                ' this vencimiento and inserted otherwise. Every ID touched is collected in
                ' STR_NO_IN for the cleanup below.
                For I = 0 To GRID_LINEAS.Rows.Count - 2

                    ' A row typed in by the user has no ID value, which converts to 0, so the
                    ' count below finds nothing and the row is inserted.
                    Dim LID_LINEA As Long = GRID_LINEAS.Rows(I).Cells(0).Value
                    ' There is no ELIMINADO filter here, matching the edit-mode columns that also
                    ' list deleted types, so a line that keeps a deleted type still resolves its
                    ' ID.
                    Dim LID_IVA As Long = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN & " And DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(4, I).Value.ToString, 6))
                    Dim LID_RECARGO As Long = LNG_SCALAR("SELECT ID FROM TBL_AUX_RECARGO WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(5, I).Value.ToString, 6) & " AND ID_USUARIO = " & LID_LOGIN)

                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_VENCIMIENTOS_LINEAS WHERE ID = " & LID_LINEA & " AND ID_VENCIMIENTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN) > 0 Then
                        STR_SQL = " UPDATE TBL_VENCIMIENTOS_LINEAS SET"
                        STR_SQL = STR_SQL & " CANTIDAD = " & SQL_FORMATO(GRID_LINEAS.Item(1, I).Value.ToString, 7) & ","
                        STR_SQL = STR_SQL & " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(2, I).Value.ToString, 6) & ","
                        STR_SQL = STR_SQL & " PRECIO = " & SQL_FORMATO(GRID_LINEAS.Item(3, I).Value.ToString, 2) & ","
                        STR_SQL = STR_SQL & " IVA = " & LID_IVA & ","
                        STR_SQL = STR_SQL & " RECARGO = " & LID_RECARGO & ","
                        STR_SQL = STR_SQL & " DESCUENTO = " & SQL_FORMATO(GRID_LINEAS.Item(6, I).Value.ToString, 2, 3)
                        STR_SQL = STR_SQL & " WHERE ID = " & LID_LINEA & " AND ID_USUARIO = " & LID_LOGIN
                    Else
                        ' The new line's ID is fetched before the insert so it can go into
                        ' STR_NO_IN. Without it, the cleanup below would flag the line just
                        ' inserted as deleted.
                        LID_LINEA = OBTENER_ID("TBL_VENCIMIENTOS_LINEAS", "ID")
                        STR_SQL = " INSERT INTO TBL_VENCIMIENTOS_LINEAS (ID_USUARIO, ID_VENCIMIENTO, CANTIDAD, DESCRIPCION, PRECIO, IVA, RECARGO, DESCUENTO, ELIMINADO)"
                        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(1, I).Value.ToString, 7) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(2, I).Value.ToString, 6) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(3, I).Value.ToString, 2) & ","
                        STR_SQL = STR_SQL & LID_IVA & ","
                        STR_SQL = STR_SQL & LID_RECARGO & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(6, I).Value.ToString, 2, 3) & ",0)"
                    End If

                    If Not SQL_QUERY(STR_SQL) Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If

                    '## cargar a la array los Id que no deben de borrarse
                    STR_NO_IN = STR_NO_IN & LID_LINEA.ToString & ","

                Next

                '## borrar las lineas que están en la bd y no existen en el grid
                If STR_NO_IN <> "" Then
                    ' This drops the trailing comma. For example, rows with IDs 5 and 8 plus a new
                    ' row given 12 build "5,8,12," which becomes "5,8,12". The update then flags
                    ' any other line of this vencimiento, such as 7 removed from the grid, as
                    ' deleted.
                    STR_NO_IN = STR_NO_IN.Substring(0, Len(STR_NO_IN) - 1)
                    STR_SQL = "UPDATE TBL_VENCIMIENTOS_LINEAS SET ELIMINADO = 1 WHERE ID_VENCIMIENTO = " & LID_LOCAL & " AND ID NOT IN (" & STR_NO_IN & ") AND ID_USUARIO = " & LID_LOGIN
                    If Not SQL_QUERY(STR_SQL) Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL VENCIMIENTO ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                End If

        End Select

        ' From here on the record counts as existing, so a later Print, Add cuota or Save updates
        ' LID_LOCAL instead of inserting a second header.
        INT_ACCION = 1
        Return True

    End Function

    '################################################################################################################################
    ' FUNCION DE VALIDACION DE CONTROLES
    Private Function VALIDAR_CONTROLES() As Boolean

        '## FINALIZAMOS LAS EDICIONES PARA TERMINAR LAS CELDAS
        GRID_LINEAS.EndEdit()
        '## CALCULAMOS LOS TOTALES PARA GUARDARLOS
        Call CALCULAR_TOTALES()

        ' GRID_LINEAS.EndEdit above commits the cell still being typed into, so both the
        ' recalculated totals and these checks see its value. Validation stops at the first
        ' problem, focuses that control and returns False, and callers then do nothing.
        If TXT_NUMERO.Text = "" Then
            MsgBox("EL CAMPO FACTURA PROVEEDOR NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_NUMERO.Focus()
            Return False
        End If

        ' A COMBO_FORMATO result of 0 counts as no provider, which is the state that LIMPIAR and
        ' new mode leave.
        If COMBO_FORMATO(CMB_PROVEEDOR) = 0 Then
            MsgBox("EL CAMPO PROVEEDOR NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CMB_PROVEEDOR.Focus()
            Return False
        End If

        '## VALIDACION DE LINEAS EXISTENTES Y CON DESCRIPCION EN LA GRID_LINEAS
        If GRID_LINEAS.RowCount < 2 Then
            ' A RowCount below 2 means only the empty new-row exists.
            MsgBox("DEBE INTRODUCIR LINEAS EN EL VENCIMIENTO PARA PODER GUARDARLO... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            GRID_LINEAS.Focus()
            Return False
        Else
            For i = 0 To GRID_LINEAS.Rows.Count - 2
                ' Column 2 is the description. A cell that was never edited holds Nothing, which
                ' Visual Basic compares as equal to "", so it is rejected too.
                If GRID_LINEAS.Rows(i).Cells(2).Value = "" Then
                    MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION  EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                    GRID_LINEAS.Focus()
                    Return False
                End If
            Next
        End If

        Return True

    End Function

    '################################################################################################################################
    ' CALCULOS DE LOS TOTALES
    Private Sub CALCULAR_TOTALES()

        Dim DBL_TOTAL_BASE As Double = 0
        Dim DBL_PRECIO_TOTAL As Double = 0
        Dim DBL_SUBTOTAL_DTO As Double = 0
        Dim DBL_TOTAL_DTO As Double = 0
        Dim DBL_SUBTOTAL_IVA As Double = 0
        Dim DBL_TOTAL_IVA As Double = 0
        Dim DBL_SUBTOTAL_RECARGO As Double = 0
        Dim DBL_TOTAL_RECARGO As Double = 0
        Dim DBL_SUBTOTAL_TOTAL As Double = 0
        Dim DBL_TOTAL As Double = 0

        '## EL GRID TIENE UNA LINEA VACIA SIEMPRE POR TANTO UNA MINIMA LINEA TENEDRIA RowCount = 2 POR TANTO < 2 = VACIA
        If GRID_LINEAS.RowCount < 2 Then
            ' With no lines, the totals boxes are emptied rather than set to zero.
            LIMPIAR_TOTALES()
            Exit Sub
        End If

        '## recorrer el grid de productos
        For FILA = 0 To GRID_LINEAS.Rows.Count - 2
            ' The VAT rate comes from column 4 and the surcharge rate from column 5, as the number
            ' DBL_FILTRO extracts from the description text in those cells. DBL_DTO therefore
            ' holds the VAT rate, and the discount percentage is read from column 6.
            Dim DBL_DTO As Double = DBL_FILTRO(GRID_LINEAS.Rows(FILA).Cells(4).Value)
            Dim DBL_RECARGO As Double = DBL_FILTRO(GRID_LINEAS.Rows(FILA).Cells(5).Value)

            '## total para el producto antes de descuento e iva
            DBL_PRECIO_TOTAL = DBL_FILTRO(GRID_LINEAS.Rows(FILA).Cells(3).Value) * LNG_FILTRO(GRID_LINEAS.Rows(FILA).Cells(1).Value)

            '## total sin incluir descuentos para obtener la base_imp
            DBL_TOTAL_BASE += DBL_PRECIO_TOTAL
            '## total aplicando los descuentos
            DBL_SUBTOTAL_DTO = DBL_PRECIO_TOTAL * DBL_FILTRO(GRID_LINEAS.Rows(FILA).Cells(6).Value) / 100
            ' BASE_IMP accumulates the gross amount before discount. The discount is kept as its
            ' own total and is subtracted only in the line total.
            DBL_TOTAL_DTO += DBL_SUBTOTAL_DTO

            ' VAT and surcharge use the discounted amount as their base. Example: quantity 2,
            ' price 10, discount 10, VAT 21 and surcharge 5,2 give a gross of 20 and a discount of
            ' 2. VAT is 18 × 21 / 100 = 3,78 and surcharge is 18 × 5,2 / 100 = 0,936. The line
            ' total is 20 + 3,78 + 0,936 − 2 = 22,716.
            DBL_SUBTOTAL_IVA = (DBL_PRECIO_TOTAL - DBL_SUBTOTAL_DTO) * DBL_DTO / 100
            DBL_TOTAL_IVA += DBL_SUBTOTAL_IVA

            DBL_SUBTOTAL_RECARGO = (DBL_PRECIO_TOTAL - DBL_SUBTOTAL_DTO) * DBL_RECARGO / 100         '## nota iva y recargo tienen las misma base que son después del descuento
            DBL_TOTAL_RECARGO += DBL_SUBTOTAL_RECARGO

            DBL_SUBTOTAL_TOTAL = DBL_PRECIO_TOTAL + DBL_SUBTOTAL_IVA + DBL_SUBTOTAL_RECARGO - DBL_SUBTOTAL_DTO
            DBL_TOTAL += DBL_SUBTOTAL_TOTAL

        Next

        ' The five results are written as formatted text. GUARDAR stores these texts, not the
        ' Double values.
        TXT_BASE_IMP.Text = STR_FORMATO(DBL_TOTAL_BASE.ToString, 3)
        TXT_IVA.Text = STR_FORMATO(DBL_TOTAL_IVA.ToString, 3)
        TXT_RECARGO.Text = STR_FORMATO(DBL_TOTAL_RECARGO.ToString, 3)
        TXT_DTO.Text = STR_FORMATO(DBL_TOTAL_DTO.ToString, 3)
        TXT_TOTAL.Text = STR_FORMATO(DBL_TOTAL.ToString, 3)

    End Sub

#Region "PROPIEDADES DEL GRID_LINEAS"

    Private Sub GRID_LINEAS_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GRID_LINEAS.DataError
        ' This suppresses the grid's default error dialog, for example when a combo cell holds a
        ' value missing from its items. The cell keeps its value.
        e.ThrowException = False
    End Sub

    '################################################################################################################################
    'Se utiliza para validar los datos de introducimos en las columnnas del datagrid_lineas
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal SENDER As Object, ByVal E As DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing
        ' The grid reuses one editing TextBox across cells, so the handler is removed before it is
        ' added. Otherwise each edit would attach another copy and the key filter would run
        ' several times per key.
        If TypeOf E.Control Is TextBox Then
            Dim VALIDAR_TEXTBOX As TextBox = CType(E.Control, TextBox)
            RemoveHandler VALIDAR_TEXTBOX.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler VALIDAR_TEXTBOX.KeyPress, AddressOf VALIDAR_KEYPRESS
        End If
    End Sub

    Private Sub VALIDAR_KEYPRESS(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Filtering applies only to the quantity, price and discount columns (1, 3 and 6). The
        ' description and combo columns accept any input.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 1 Or GRID_LINEAS.CurrentCell.ColumnIndex = 3 Or GRID_LINEAS.CurrentCell.ColumnIndex = 6 Then
            If e.KeyChar = "." Then
                ' A typed period becomes a comma, the decimal separator the rest of the form
                ' writes, as in "0,00".
                e.KeyChar = ","
            End If
            ' Apart from digits, only backspace, comma, minus and character code 24 pass. Any
            ' other key is blanked.
            If Not IsNumeric(e.KeyChar) And e.KeyChar <> ControlChars.Back And e.KeyChar <> "," And e.KeyChar <> "-" And e.KeyChar <> Chr(24) Then
                e.KeyChar = ""
            End If
            '##eliminar multiples comas
            If e.KeyChar = "," Then
                ' A comma is refused as the first character and when the text already contains
                ' one. So "12,5" can be typed, but ",5" and "1,2,3" cannot.
                If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
                If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
            End If
            '##eliminar multiples guiones
            If e.KeyChar = "-" Then
                ' A minus is accepted only while the text is empty, so it can only lead the
                ' number.
                If CType(sender, TextBox).Text.Length > 0 Then e.KeyChar = ""
                If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
            End If
        End If

    End Sub

    '################################################################################################################################
    'FORMATEA A DOS DECIMALES LAS CELDAS DE LA COLUMNA 3 - PRECIO
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit

        ' The current cell, not e, decides the column, so when this runs from RowValidated it
        ' depends on which cell is current at that moment. An empty price or a lone minus becomes
        ' "0,00 " followed by SIMBOLO. Totals are recomputed after every edit in any column.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 3 Then
            If IsNothing(GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value) Or GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "-" Then
                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
            Else
                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value, 3)
            End If
        End If

        '## recalcular los importes en cada cambio de información
        Call CALCULAR_TOTALES()

    End Sub


    '################################################################################################################################
    'EVENTOS DE LA TABLA TBL_VENCIMIENTOS_LINEAS
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded

        ' With no current row there is nothing to fill in, so the handler ends.
        If GRID_LINEAS.CurrentRow Is Nothing Then
            Exit Sub
        End If

        '## cargar valores por defecto
        Dim STR_IVA As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DEFECTO = 1 And ID_USUARIO = " & LID_LOGIN)
        Dim STR_RECARGO As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_RECARGO WHERE ELIMINADO = 0 AND DEFECTO = 1 And ID_USUARIO = " & LID_LOGIN)

        ' Defaults go to the current row, not to the rows named in e. A current row that already
        ' has an ID came from the database and is left unchanged, though the two default lookups
        ' above have already run.
        If GRID_LINEAS.Item("ID", GRID_LINEAS.CurrentRow.Index).Value IsNot Nothing Then            '# Validacion necesaria para que no salga error al dar de alta un nuevo producto en la base de datos
            Exit Sub
        End If

        ' Each default fills only an empty cell: quantity "1", price "0,00 " plus SIMBOLO, the
        ' user's non-deleted default VAT and surcharge descriptions, and discount "0 %".
        If GRID_LINEAS.Item("Cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
        End If

        If GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
        End If

        If GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA
        End If

        If GRID_LINEAS.Item("Recargo", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS.Item("Recargo", GRID_LINEAS.CurrentRow.Index).Value = STR_RECARGO
        End If

        If GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
            GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0 %"
        End If

    End Sub

    '################################################################################################################################
    '## CUANDO SE PRODUZCA UNA ELIMINACION DE LINEA DE PRODUCTO
    Private Sub GRID_LINEAS_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GRID_LINEAS.RowsRemoved
        Try
            ' Removing a row recomputes the totals, and any error during that recalculation is
            ' ignored.
            Call CALCULAR_TOTALES()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GRID_LINEAS_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.RowValidated
        ' Re-runs the CellEndEdit logic when a row is left, so price formatting and totals also
        ' update when no cell edit ended.
        Call GRID_LINEAS_CellEndEdit(sender, e)
    End Sub

#End Region

    '################################################################################################################################
    'BOTON PARA AÑADIR UNA CUOTA
    Private Sub CMD_AÑADIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AÑADIR.Click

        ' Cuotas belong to a stored header, so the record is validated and saved first. For a new
        ' record, this is what gives LID_LOCAL its ID.
        If Not VALIDAR_CONTROLES() Then
            Exit Sub
        End If

        If GUARDAR() Then
            ' Opens the cuota form in new mode for this vencimiento. Once it returns, the cuota
            ' grid and its total are reloaded.
            FRM_VENCIMIENTOS_CUOTAS.Ficha(2, LID_LOCAL, 0)
            Call CARGAR_GRID_VTO(LID_LOCAL)
        End If

    End Sub


    '################################################################################################################################
    'BOTON PARA VER UNA CUOTA DE PAGO
    Private Sub GRID_VTO_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_VTO.DoubleClick

        Try
            If GRID_VTO.Rows.Count < 1 Then Exit Sub

            ' Column 0 holds the cuota ID, and a row without one gives 0, so nothing opens.
            ' Errors, such as having no current row, are swallowed.
            Dim LID_CUOTA As Long = LNG_FILTRO(GRID_VTO.CurrentRow.Cells(0).Value)
            If LID_CUOTA = 0 Then Exit Sub

            ' Opens the cuota in edit mode, then reloads the grid so changes made there show up
            ' here.
            FRM_VENCIMIENTOS_CUOTAS.Ficha(1, LID_LOCAL, LID_CUOTA)
            Call CARGAR_GRID_VTO(LID_LOCAL)

        Catch ex As Exception
        End Try

    End Sub

    '################################################################################################################################
    'PARA BORRAR UNA CUOTA DE PAGO
    Private Sub GRID_VTO_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_VTO.CellClick

        ' Header clicks have RowIndex −1 and are ignored. Only column 1, the "Eliminar" cell,
        ' deletes a cuota, and only after a Yes answer.
        Dim STR_SQL As String = ""

        '## si no es una linea valida salir
        If e.RowIndex < 0 Then Exit Sub
        '## sólo damos acción si hemos pulsado el botón "eliminar linea"
        If e.ColumnIndex <> 1 Then Exit Sub

        '## capturar el ID de la cuota
        Dim LID_CUOTA As Long = LNG_FILTRO(GRID_VTO.Item(0, e.RowIndex).Value)

        '## si el ID es cuota 
        If LID_CUOTA > 0 And MsgBox("¿ESTA SEGURO QUE DESEA ELIMINAR LA LINEA DE VENCIMIENTO?", MsgBoxStyle.YesNo) = vbYes Then

            ' The cuota is only flagged as deleted. The reload then drops it from the grid and
            ' from the SUM shown in TXT_TOTAL_VTO.
            STR_SQL = "UPDATE TBL_VENCIMIENTOS_VTO Set ELIMINADO = 1 "
            STR_SQL = STR_SQL & " WHERE ID = " & LID_CUOTA & " AND ID_USUARIO = " & LID_LOGIN
            If Not SQL_QUERY(STR_SQL) Then
                MsgBox("Error ELIMINANDO LA LINEA DE VENCIMIENTO")
            Else
                Call CARGAR_GRID_VTO(LID_LOCAL)
            End If

        End If

    End Sub

    '################################################################################################################################
    '## BOTON PARA DUPLICAR UN VENCIMIENTO 
    Private Sub CMD_DUPLICAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_DUPLICAR.Click

        ' Current edits are saved first, because GUARDAR_VENCIMIENTO copies from the stored rows
        ' of LID_LOCAL, not from the controls.
        If Not VALIDAR_CONTROLES() Then
            Exit Sub
        End If

        If GUARDAR() Then

            '## OBTENEMOS EL ID PARA SABER CUAL SERA EL ID DE LA DUPLICADO
            Dim LID_DUPLICADO As Long = OBTENER_ID("TBL_VENCIMIENTOS_CABECERAS", "ID")

            ' GUARDAR_VENCIMIENTO replaces the value passed in with its own ID from OBTENER_ID and
            ' writes it back through the ByRef parameter. The copy is then opened with that ID.
            If GUARDAR_VENCIMIENTO(LID_DUPLICADO) Then
                MsgBox("VENCIMIENTO DUPLICADO CORRECTAMENTE")

                '## IMPORTANTE : para evitar la duplicidad compulsiva de una vtas abriendo vtas duplicados (disparado por evento load) inhabilitamos el boton dupicar
                Dim FRM_DUPLICADO As New FRM_VENCIMIENTOS_DETALLE
                ' The new instance's Duplicate button is disabled before Ficha shows it, and Load
                ' only ever disables buttons, so it stays disabled. Ficha opens the copy in mode
                ' 1, so it loads, prints and saves as an existing record.
                FRM_DUPLICADO.CMD_DUPLICAR.Enabled = False
                '## IMPORTANTE : Se inicializa ACCION = 1 OK ancla a la ficha actual , ficha = duplicado, necesaria para poder imprimir el duplicado
                FRM_DUPLICADO.Ficha(1, LID_DUPLICADO)
            Else
                MsgBox("Error GUARDANDO VENCIMIENTO")
            End If

        End If

    End Sub

    '################################################################################################################################
    '## DUPLICAR UN VENCIMIENTO
    Private Function GUARDAR_VENCIMIENTO(ByRef LID_VENCIMIENTO) As Boolean

        ' The copy is built entirely with INSERT ... SELECT statements over the stored rows of
        ' LID_LOCAL. LID_VENCIMIENTO has no declared type and is ByRef, so the caller receives the
        ' new ID.
        Dim STR_SQL As String = ""

        '## OBTENEMOS EL ID PARA SABER CUAL SERA EL ID DE LA DUPLICADO
        LID_VENCIMIENTO = OBTENER_ID("TBL_VENCIMIENTOS_CABECERAS", "ID")

        '## INSERTAR EN LA TABLA DE VENCIMIENTOS,  DEPENDIENDO DEL TAMAÑO DEL BUFFER_ ROW+ LA MEMORIA QUE EMPIEZE A PARPADEAR :(
        STR_SQL = " INSERT INTO TBL_VENCIMIENTOS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, PROVEEDOR, PAGADO, ELIMINADO)"
        ' The copy keeps NUMERO and PROVEEDOR, takes today's date and the current time, and sets
        ' PAGADO and ELIMINADO to 0. OBSERVACIONES, TIPO and ASIENTO are not copied. As in
        ' GUARDAR, the INSERT lists no ID, so the new header's ID must match the one OBTENER_ID
        ' returned.
        STR_SQL = STR_SQL & " SELECT ID_USUARIO, NUMERO, " & SQL_FORMATO(Today.ToShortDateString, 1) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(Now.ToShortTimeString, 5) & ","
        STR_SQL = STR_SQL & " PROVEEDOR, 0,0 FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        ' A failure here writes nothing. A failure in a later step leaves the copied header
        ' without totals or lines.
        If Not SQL_QUERY(STR_SQL) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE VENCIMIENTO...", MsgBoxStyle.Exclamation)
            Return False
        End If

        '## insertar en la tabla los totales de un vencimiento
        STR_SQL = "INSERT INTO TBL_VENCIMIENTOS_TOTALES (ID_USUARIO, ID_VENCIMIENTO, BASE_IMP, IVA, RECARGO, DESCUENTO, TOTAL)" _
        & " SELECT ID_USUARIO, " & LID_VENCIMIENTO & ", BASE_IMP, IVA, RECARGO, DESCUENTO, TOTAL FROM TBL_VENCIMIENTOS_TOTALES WHERE ID_VENCIMIENTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        ' Totals are copied as stored, so they match what GUARDAR just saved for the original.
        If Not SQL_QUERY(STR_SQL) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE VENCIMIENTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        '## INSERTAR EN LA TABLA DE LINEAS DE PRODUCTOS
        STR_SQL = " INSERT INTO TBL_VENCIMIENTOS_LINEAS (ID_USUARIO, ID_VENCIMIENTO, CANTIDAD, DESCRIPCION, PRECIO, IVA, RECARGO, DESCUENTO, ELIMINADO)"
        ' Only lines not flagged as deleted are copied, and they are re-pointed at the new ID.
        ' Cuotas in TBL_VENCIMIENTOS_VTO are not copied, so the duplicate starts with none.
        STR_SQL = STR_SQL & " SELECT ID_USUARIO, " & LID_VENCIMIENTO & ", CANTIDAD, DESCRIPCION, PRECIO, IVA, RECARGO, DESCUENTO, ELIMINADO FROM TBL_VENCIMIENTOS_LINEAS "
        STR_SQL = STR_SQL & " WHERE ELIMINADO = 0 AND ID_VENCIMIENTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        If Not SQL_QUERY(STR_SQL) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE VENCIMIENTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True

    End Function


End Class
