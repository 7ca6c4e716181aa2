' Shows one optics debt: its header, its item lines and the payments booked against it, all read
' through the SoldaVioWs web service, and lets Page Up and Page Down step through the same
' customer's debts. Ficha is the entry point. For an edit it runs CARGAR_LINEAS, which fills the
' line and payment grids and then CALCULAR_TOTALES, and then CARGAR, which fills the header and
' calls CALCULAR_PENDIENTE. For a new debt it fills the combos and clears the fields. All methods
' share form fields such as LID_LOCAL, LID_CLIENTE, INT_ACCION and LID_TIPO. CARGAR_LINEAS
' disables save, delete and print, and CARGAR turns them back on, so the two must run in that
' order.
Imports System.Threading
Partial Public Class FRM_IMPAGADOS_DETALLE_OPTICA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Catches Page Up and Page Down, read as key codes from the message's WParam rather than from
    ''' keyData. It returns True for both keys even when there is no neighbouring debt, so they
    ''' never reach the base handler while paging is active.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim STR_SQL As String = ""
        Dim LID_NUEVO As Long

        ' Paging works only when INT_ACCION is 1 and a debt is loaded; otherwise the key goes to
        ' the base handler.
        If INT_ACCION <> 1 Or LID_LOCAL = 0 Then Return MyBase.ProcessCmdKey(msg, keyData)

        Select Case msg.WParam.ToInt32
            Case 33 ' Re pág
                ' ANTERIOR
                STR_SQL = "SELECT TOP 1 ID FROM TBL_DEUDAS WHERE ID < " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND ELIMINADO = 0"
                STR_SQL &= " ORDER BY ID DESC"

                LID_NUEVO = LNG_SCALAR(STR_SQL, "", "")

                ' A result that is not positive, or is not below the current ID, leaves the form
                ' on the debt it already shows.
                If LID_NUEVO < LID_LOCAL And LID_NUEVO > 0 Then
                    LID_LOCAL = LID_NUEVO
                    ' The lines are loaded before the header, as in Ficha. CARGAR therefore ends
                    ' with the stored amounts and turns the buttons back on.
                    Call CARGAR_LINEAS(LID_LOCAL)
                    Call CARGAR(LID_NUEVO)
                End If

                Return True
            Case 34 ' Av pág
                ' SIGUIENTE
                STR_SQL = "SELECT TOP 1 ID FROM TBL_DEUDAS WHERE ID > " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND ELIMINADO = 0"
                STR_SQL &= " ORDER BY ID"

                LID_NUEVO = LNG_SCALAR(STR_SQL, "", "")

                If LID_NUEVO > LID_LOCAL And LID_NUEVO > 0 Then
                    LID_LOCAL = LID_NUEVO
                    Call CARGAR_LINEAS(LID_LOCAL)
                    Call CARGAR(LID_NUEVO)
                End If

                Return True
        End Select

        ' Every other key goes through normal handling.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub FRM_IMPAGADOS_DETALLE_OPTICA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Turns off the debugger's cross-thread check for every form; this one loads CARGAR and
        ' CARGAR_COMBOS on the UI thread.
        Control.CheckForIllegalCrossThreadCalls = False
        ' Colores
        Call ASIGNAR_COLOR_FORM(Me)

        ' Load first runs inside ShowDialog, after Ficha has already loaded the data. The
        ' permission settings below are therefore applied last and override any re-enabling done
        ' by CARGAR.
        If BLN_SEG(INT_BLNSEG.DEUDAS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            ' Without access the form disposes itself during Load, so the dialog never becomes
            ' usable.
            Me.Dispose()
            Exit Sub
        End If

        ' BLN_SEG(INT_BLNSEG.SOLOLECTURA) turns off save, delete and print; BLN_SEG(INT_BLNSEG.ELIMINARADMIN) only delete.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            CMD_GUARDAR.Enabled = False
            CMD_ELIMINAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
        End If

        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = True Then
            CMD_ELIMINAR.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the form modally; MODIFICAR loads the lines and then the header,
    ''' AÑADIR clears the form while the combos load on a worker.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        ' INT_ACCION is stored first because the page keys and CALCULAR_PENDIENTE, which both load
        ' paths reach, decide their behaviour from it.
        INT_ACCION = sACCION

        Select Case sACCION
            Case INT_ACCIONES.MODIFICAR
                LID_LOCAL = LID
                TXT_PAGADO.Select()
                Call CARGAR_LINEAS(LID_LOCAL)
                CARGAR(LID_LOCAL)
            Case INT_ACCIONES.AÑADIR
                ' In add mode LID is a customer ID rather than a debt ID. A positive value makes
                ' CARGAR_COMBOS preselect that customer and that customer's latest records.
                If LID > 0 Then LID_CLIENTE = LID
                ' Combo de clientes
                CARGAR_COMBOS()

                ' LIMPIAR runs after the combos are filled and resets the header fields and
                ' amounts. It does not clear the grids.
                LIMPIAR()
                DTP_FECHA.Focus()
                DTP_FECHA.Select()
        End Select
        ' ShowDialog blocks until the form is closed or disposed.
        Me.ShowDialog()
    End Sub

    Private Sub LIMPIAR()
        ' Restores header defaults. LID_TIPO 1 matches RB_ACUENTA, the same mapping that
        ' PNL_TIPO_CheckedChanged and CARGAR use.
        DTP_FECHA.Value = Today
        LID_TIPO = 1
        TXT_CONCEPTO.Text = ""
        RB_ACUENTA.Checked = True
        CHK_COMPLETADO.Checked = False
        CHK_RECIBIDO.Checked = False
        CHK_ENTREGADO.Checked = False
        LBL_TICKET.Visible = False

        ' Each amount starts as zero followed by the currency symbol held in SIMBOLO.
        TXT_IMPORTE.Text = "0 " & SIMBOLO
        TXT_PAGADO.Text = "0 " & SIMBOLO
        TXT_PENDIENTE.Text = "0 " & SIMBOLO

        TXT_ALTURA_OD.Text = ""
        TXT_ALTURA_OI.Text = ""
        TXT_CENTROS_OD.Text = ""
        TXT_CENTROS_OI.Text = ""
    End Sub

    Private Sub CARGAR_COMBOS()
        ' Fills the Iva column's choices with the descriptions of the login's non-deleted VAT
        ' rates, ordered by their value.
        Dim STR_SQL As String = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_SQL &= " ORDER BY VALOR"

        Dim objWs As New SoldaVioWs.Services
        objWs.Url = STR_SERVIDOR & "/Services.asmx"
        Dim dtResultados As DataTable = objWs.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
        Dim dtrLectura As DataTableReader
        dtrLectura = dtResultados.CreateDataReader()

        While (dtrLectura.Read())
            Iva.Items.Add(dtrLectura("DESCRIPCION").ToString)
        End While
        dtrLectura.Close()
        objWs.Dispose()
        objWs = Nothing

        Call LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, False)
        ' LID_PRIMER_CLIENTE is the default selection. A positive LID_CLIENTE set by Ficha
        ' replaces it below.
        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
        BLN_COMBOS = True

        If LID_CLIENTE > 0 Then
            CMB_CLIENTE.SelectedValue = LID_CLIENTE
            ' MAX(ID) takes the customer's most recently created non-deleted optometry record. The
            ' contact lens query below does the same for lenses.
            STR_SQL = "SELECT MAX(ID) FROM TBL_CLIENTES_OPTOMETRIA WHERE ELIMINADO = 0 AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN
            LID_OPTOMETRIA = LNG_SCALAR(STR_SQL, "", "")

            STR_SQL = "SELECT MAX(ID) FROM TBL_CLIENTES_LENTILLAS WHERE ELIMINADO = 0 AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN
            LID_LENTILLAS = LNG_SCALAR(STR_SQL, "", "")

            CMB_ID_LENTILLAS.SelectedValue = LID_LENTILLAS
            CMB_ID_OPTOMETRIA.SelectedValue = LID_OPTOMETRIA
        End If

        ' The Empleado column offers the numbers 1 to LID_NUMERO_EMPLEADOS. A count of zero or
        ' less adds nothing.
        For i As Integer = 1 To LID_NUMERO_EMPLEADOS
            Empleado.Items.Add(i.ToString)
        Next
    End Sub

    Private Sub LLENAR_GRID_COBROS(ByVal LID As Long)
        ' Lists the payments whose IMPAGO field points at this debt. TIPO 1 counts as positive and
        ' any other type is negated, so a TIPO 1 of 50 shows 50 and a TIPO 2 of 20 shows -20.
        Dim STR_SQL As String = "SELECT A.ID, A.FECHA, A.DESCRIPCION, CASE WHEN TIPO=1 THEN IMPORTE ELSE IMPORTE * -1 END AS TOTAL, B.FPAGO "
        STR_SQL &= " FROM TBL_GASTOS A "
        STR_SQL &= " LEFT JOIN TBL_AUX_FPAGO B ON A.FPAGO = B.ID "
        STR_SQL &= " WHERE A.ELIMINADO = 0 AND IMPAGO = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        STR_SQL &= " ORDER BY A.FECHA "

        Call LLENAR_GRID(GRID_COBROS, STR_SQL, True, "", "")
        ' After refilling the payments, the totals and the pending amount are recomputed.
        Call CALCULAR_TOTALES()
    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        ' A zero here stands for LID_LOCAL; the page keys pass the target ID directly.
        If LID = 0 Then LID = LID_LOCAL

        Dim STR_SQL As String = ""

        Try
            ' If the customer list fails to load, the error is ignored and the header is still
            ' read.
            Call LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.MODIFICAR, False)
            BLN_COMBOS = True
        Catch ex As Exception
        End Try

        Try
            STR_SQL = "SELECT ID, ID_USUARIO, FECHA_IMPAGO, ID_CLIENTE, CONCEPTO, IMPORTE, PAGADO, PENDIENTE, DEUDA, "
            STR_SQL &= " ISNULL(COMPLETADO,0) AS COMPLETADO, ISNULL(RECIBIDO,0) AS RECIBIDO, ISNULL(ENTREGADO,0) AS ENTREGADO, ELIMINADO, "
            STR_SQL &= " ID_OPTOMETRIA, ID_LENTILLAS, ALTURA_OD, ALTURA_OI, CENTROS_OD, CENTROS_OI "
            STR_SQL &= " FROM TBL_DEUDAS WHERE ID = " & LID
            STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN

            ' Array de los datos obtenidos de la base de datos
            Dim objWs As New SoldaVioWs.Services
            objWs.Url = STR_SERVIDOR & "/Services.asmx"
            Dim dtResultados As DataTable = objWs.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim dtrLectura As DataTableReader
            dtrLectura = dtResultados.CreateDataReader()

            While (dtrLectura.Read())
                ' A null date leaves the date picker at its current value.
                If Not dtrLectura("FECHA_IMPAGO") Is DBNull.Value Then DTP_FECHA.Text = STR_FORMATO(dtrLectura("FECHA_IMPAGO").ToString, 1, 2)

                ' DBL_FILTRO turns the text into a number, which is then stored in the Long
                ' customer field.
                LID_CLIENTE = DBL_FILTRO(dtrLectura("ID_CLIENTE").ToString.Trim)
                CMB_CLIENTE.SelectedValue = LID_CLIENTE

                LID_OPTOMETRIA = DBL_FILTRO(dtrLectura("ID_OPTOMETRIA").ToString.Trim)
                LID_LENTILLAS = DBL_FILTRO(dtrLectura("ID_LENTILLAS").ToString.Trim)

                ' A debt with no optometry record of its own falls back to the customer's latest
                ' one. Lenses are handled the same way below.
                If LID_OPTOMETRIA = 0 And LID_CLIENTE > 0 Then
                    STR_SQL = "SELECT MAX(ID) FROM TBL_CLIENTES_OPTOMETRIA WHERE ELIMINADO = 0 AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN
                    LID_OPTOMETRIA = LNG_SCALAR(STR_SQL, "", "")
                End If

                If LID_LENTILLAS = 0 And LID_CLIENTE > 0 Then
                    STR_SQL = "SELECT MAX(ID) FROM TBL_CLIENTES_LENTILLAS WHERE ELIMINADO = 0 AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN
                    LID_LENTILLAS = LNG_SCALAR(STR_SQL, "", "")
                End If

                CMB_ID_LENTILLAS.SelectedValue = LID_LENTILLAS
                CMB_ID_OPTOMETRIA.SelectedValue = LID_OPTOMETRIA

                TXT_CONCEPTO.Text = STR_FORMATO(dtrLectura("CONCEPTO").ToString, 6, 2)

                ' The stored IMPORTE replaces the line total that CALCULAR_TOTALES wrote earlier.
                ' CALCULAR_PENDIENTE, called after the loop, then recomputes the paid and pending
                ' amounts from it.
                TXT_IMPORTE.Text = STR_FORMATO(dtrLectura("IMPORTE").ToString, 3, 2)
                TXT_PAGADO.Text = STR_FORMATO(dtrLectura("PAGADO").ToString, 3, 2)
                TXT_PENDIENTE.Text = STR_FORMATO(dtrLectura("PENDIENTE").ToString, 3, 2)

                ' The ISNULL in the query keeps these values from being empty. An empty string
                ' would make the implicit string-to-Boolean conversion throw.
                CHK_COMPLETADO.Checked = dtrLectura("COMPLETADO").ToString.Trim
                CHK_RECIBIDO.Checked = dtrLectura("RECIBIDO").ToString.Trim
                CHK_ENTREGADO.Checked = dtrLectura("ENTREGADO").ToString.Trim

                ' An empty stored measurement does not overwrite the text box, so the box keeps
                ' whatever it already holds.
                Dim STR_DATO As String = STR_FORMATO(dtrLectura("ALTURA_OD").ToString, 6, 2)
                If STR_DATO <> "" Then TXT_ALTURA_OD.Text = STR_DATO

                STR_DATO = STR_FORMATO(dtrLectura("ALTURA_OI").ToString, 6, 2)
                If STR_DATO <> "" Then TXT_ALTURA_OI.Text = STR_DATO

                STR_DATO = STR_FORMATO(dtrLectura("CENTROS_OD").ToString, 6, 2)
                If STR_DATO <> "" Then TXT_CENTROS_OD.Text = STR_DATO

                STR_DATO = STR_FORMATO(dtrLectura("CENTROS_OI").ToString, 6, 2)
                If STR_DATO <> "" Then TXT_CENTROS_OI.Text = STR_DATO

                ' DEUDA 1 selects on-account and 2 selects debt. Any other value leaves the radio
                ' buttons as they are. Checking a radio button also fires PNL_TIPO_CheckedChanged,
                ' which sets LID_TIPO to the same value.
                LID_TIPO = dtrLectura("DEUDA").ToString

                Select Case LID_TIPO
                    Case 1
                        RB_ACUENTA.Checked = True
                    Case 2
                        RB_DEUDA.Checked = True
                End Select
                ' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ' COMPROBAR FACTURA
                ' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Dim LID_FACTURA As Long = LNG_SCALAR("SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                ' The invoice lookup uses LID_LOCAL rather than LID. The page keys set LID_LOCAL
                ' before calling here, so both refer to the same debt. The Tag keeps the invoice
                ' ID for LBL_TICKET_Click.
                If LID_FACTURA > 0 Then
                    Dim STR_TICKET As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    LBL_TICKET.Visible = True
                    LBL_TICKET.Tag = LID_FACTURA
                    LBL_TICKET.Text = "Ticket creado: " & STR_TICKET
                Else
                    LBL_TICKET.Visible = False
                    LBL_TICKET.Tag = ""
                End If
            End While
            'PAGADO Y PENDIENTE, LOS DE LOS COBROS DE LA DEUDA
            CALCULAR_PENDIENTE()

            ' Cerramos conexiones
            dtrLectura.Close()
            objWs.Dispose()
            objWs = Nothing
        Catch ex As Exception
            ' Any failure reading the header leaves the save, delete and print buttons disabled,
            ' as CARGAR_LINEAS set them.
            Exit Sub
        End Try

        ' Undoes the disabling at the start of CARGAR_LINEAS under the same permission rule as the
        ' Load handler; it is skipped when the load above fails.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = False Then
            CMD_GUARDAR.Enabled = True
            If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = False Then CMD_ELIMINAR.Enabled = True
            CMD_IMPRIMIR.Enabled = True
        End If
    End Sub

    Private Sub LBL_TICKET_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBL_TICKET.Click
        ' Opens the invoice stored in the Tag and then hides the label. Once the invoice form's
        ' Ficha returns, the lookup runs again, so the label reappears only if an invoice still
        ' refers to this debt.
        Dim LID As Long = LNG_FILTRO(LBL_TICKET.Tag)
        If LID > 0 Then
            FRM_FACTURAS_DETALLE.Ficha(INT_ACCIONES.MODIFICAR, LID)
            LBL_TICKET.Visible = False
            LBL_TICKET.Tag = ""

            ' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' COMPROBAR FACTURA
            ' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            LID = LNG_SCALAR("SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            If LID > 0 Then
                Dim STR_TICKET As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                LBL_TICKET.Visible = True
                LBL_TICKET.Tag = LID
                LBL_TICKET.Text = "Ticket creado: " & STR_TICKET
            End If
        End If
    End Sub

    ''' <summary>
    ''' A zero or omitted ID means LID_LOCAL. Errors in either block are ignored, so a failure can
    ''' leave the grids partly filled.
    ''' </summary>
    Private Sub CARGAR_LINEAS(Optional ByVal LID As Long = 0)
        If LID = 0 Then LID = LID_LOCAL

        Dim STR_SQL As String = ""

        Try
            ' The buttons stay disabled until CARGAR finishes successfully, so nothing can be
            ' saved against half-loaded data.
            If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = False Then
                CMD_GUARDAR.Enabled = False
                CMD_ELIMINAR.Enabled = False
                CMD_IMPRIMIR.Enabled = False
            End If

            ' This list is not filtered by ELIMINADO, unlike the one in CARGAR_COMBOS.
            STR_SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN
            STR_SQL &= " ORDER BY VALOR"

            Dim objWs As New SoldaVioWs.Services
            objWs.Url = STR_SERVIDOR & "/Services.asmx"
            Dim dtResultados As DataTable = objWs.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim dtrLectura As DataTableReader
            dtrLectura = dtResultados.CreateDataReader()

            While (dtrLectura.Read())
                Iva.Items.Add(dtrLectura("DESCRIPCION").ToString)
            End While
            dtrLectura.Close()
            objWs.Dispose()
            objWs = Nothing

            For i As Integer = 1 To LID_NUMERO_EMPLEADOS
                Empleado.Items.Add(i.ToString)
            Next
        Catch ex As Exception
        End Try

        Try
            STR_SQL = "SELECT A.*, B.DESCRIPCION AS DESC_IVA "
            STR_SQL &= " FROM TBL_DEUDAS_LINEAS A "
            STR_SQL &= " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
            STR_SQL &= " WHERE A.ELIMINADO = 0 AND A.ID_DEUDA = " & LID & " AND A.ID_USUARIO = " & LID_LOGIN
            ' The grid is cleared first, so paging to another debt replaces its lines rather than
            ' adding to them.
            GRID_LINEAS.Rows.Clear()

            ' Array de los datos obtenidos de la base de datos
            Dim objWs As New SoldaVioWs.Services
            objWs.Url = STR_SERVIDOR & "/Services.asmx"
            Dim dtResultados As DataTable = objWs.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim dtrLectura As DataTableReader
            dtrLectura = dtResultados.CreateDataReader()

            Dim LID_REFERENCIA As Long
            While (dtrLectura.Read())
                Dim STR_CODART As String = dtrLectura("COD_REFERENCIA").ToString
                ' A reference code that is not in LISTA_REFERENCIAS is shown blank.
                If Not LISTA_REFERENCIAS.Contains(STR_CODART) Then
                    STR_CODART = ""
                End If

                LID_REFERENCIA = LNG_FILTRO(dtrLectura("EMPLEADO").ToString)
                ' Numbers above the employee count or below 1 are mapped to 1, keeping them within the 1
                ' to LID_NUMERO_EMPLEADOS list filled above.
                If LID_REFERENCIA > LID_NUMERO_EMPLEADOS Or LID_REFERENCIA < 1 Then LID_REFERENCIA = 1

                ' The column order matters because CALCULAR_TOTALES reads quantity, price, VAT and
                ' discount by index from cells 4, 5, 6 and 7.
                GRID_LINEAS.Rows.Add(
                    STR_FORMATO(dtrLectura("ID").ToString, 7, 2), ' 0 id
                    STR_FORMATO(dtrLectura("ID_REFERENCIA").ToString, 7, 2), ' 1 id ref
                    STR_FORMATO(STR_CODART, 6, 2), ' 2 cod
                    STR_FORMATO(dtrLectura("DESCRIPCION").ToString, 6, 2), ' 3 desc
                    STR_FORMATO(dtrLectura("CANTIDAD").ToString, 6, 2), ' 4 cant
                    STR_FORMATO(dtrLectura("PRECIO").ToString, 3, 2), ' 5 prec
                    dtrLectura("DESC_IVA").ToString.Trim, ' 6 iva
                    STR_FORMATO(dtrLectura("DESCUENTO").ToString, 2, 3), ' 7 dto %
                    STR_FORMATO(LID_REFERENCIA.ToString, 6, 2) ' 8 empleado
                    )
            End While

            ' Cerramos conexiones
            dtrLectura.Close()
            objWs.Dispose()
            objWs = Nothing

            ' Cobros
            Call LLENAR_GRID_COBROS(LID)
            ' LLENAR_GRID_COBROS has already run CALCULAR_TOTALES once. This second run repeats it
            ' on the same grid.
            Call CALCULAR_TOTALES()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CALCULAR_PENDIENTE()
        Dim DBL_IMPORTE As Double = 0, DBL_PAGADO As Double = 0, DBL_PENDIENTE As Double = 0

        ' Adds up the debt's payments, negating any that are not TIPO 1, and rounds the sum to two
        ' decimals.
        Dim STR_SQL As String = "SELECT ROUND(SUM(CASE WHEN TIPO=1 THEN IMPORTE ELSE IMPORTE * -1 END),2) AS TOTAL "
        STR_SQL &= " FROM TBL_GASTOS A "
        STR_SQL &= " WHERE A.ELIMINADO = 0 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        DBL_IMPORTE = DBL_FILTRO(TXT_IMPORTE.Text)
        If INT_ACCION <> 2 Then DBL_PAGADO = DBL_SCALAR(STR_SQL) ' Si no es AÑADIR -> BUSCAR PAGADO
        DBL_PENDIENTE = DBL_IMPORTE - DBL_PAGADO

        ' The comparison is exact. With an amount of 120 and payments of 50 and 70, the paid total
        ' is 120, pending is 0, Completed is ticked and the receipt button is turned off. With
        ' payments totalling 100, pending is 20 and the receipt button stays on.
        If DBL_PAGADO = DBL_IMPORTE Then
            CHK_COMPLETADO.Checked = True
            CMD_RECIBO.Enabled = False
        Else
            CHK_COMPLETADO.Checked = False
            CMD_RECIBO.Enabled = True
        End If

        ' The three boxes are rewritten in currency format from the computed values.
        TXT_IMPORTE.Text = STR_FORMATO(DBL_IMPORTE.ToString, 3, 2)
        TXT_PAGADO.Text = STR_FORMATO(DBL_PAGADO.ToString, 3, 2)
        TXT_PENDIENTE.Text = STR_FORMATO(DBL_PENDIENTE.ToString, 3, 2)
    End Sub

    Private Sub CALCULAR_TOTALES()
        Dim DBL_TOTAL As Double = 0 ' Total
        Dim DBL_ACT As Double = 0 ' Actual
        Dim DBL_SUB As Double = 0 ' Subtotal
        Dim DBL_IVA As Double = 0 ' Iva
        Dim DBL_BASE As Double = 0 ' Base
        Dim DBL_DESC As Double = 0 ' Descuento

        For i As Integer = 0 To GRID_LINEAS.Rows.Count - 1
            ' For each line, the gross is the quantity, converted with CLng so fractional
            ' quantities are rounded to whole numbers, times the price. The discount is that gross
            ' times the percentage in cell 7. The VAT-exclusive base divides what remains by 100
            ' plus the number DBL_FILTRO reads from the VAT text. Example: 2 × 10 = 20, less a 10%
            ' discount of 2, leaves 18. With a rate of 21 the base is 1800 / 121 ≈ 14.88, which is
            ' added to DBL_IVA.
            DBL_ACT = (CLng(GRID_LINEAS.Rows(i).Cells(4).Value) * CDbl(GRID_LINEAS.Rows(i).Cells(5).Value)) ' TOTAL SIN IVA
            DBL_TOTAL += DBL_ACT

            DBL_DESC = DBL_ACT * DBL_FILTRO(GRID_LINEAS.Rows(i).Cells(7).Value) / 100
            DBL_SUB += DBL_DESC

            DBL_BASE = ((DBL_ACT - DBL_DESC) * 100) / (DBL_FILTRO(GRID_LINEAS.Rows(i).Cells(6).Value) + 100)
            DBL_IVA += DBL_BASE
        Next

        ' After the loop DBL_BASE holds the VAT amount (total minus discounts minus bases), but it
        ' is not used afterwards.
        DBL_BASE = DBL_TOTAL - DBL_SUB - DBL_IVA
        ' The amount shown is the gross less all discounts, so 20 − 2 gives 18. CALCULAR_PENDIENTE
        ' then recomputes pending from it.
        DBL_SUB = DBL_TOTAL - DBL_SUB

        TXT_IMPORTE.Text = STR_FORMATO(DBL_SUB.ToString, 3, 2)
        Call CALCULAR_PENDIENTE()
    End Sub

    Private Sub PNL_TIPO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_ACUENTA.CheckedChanged, RB_DEUDA.CheckedChanged
        ' Both radio buttons share this handler, so it fires for the one being unchecked as well.
        ' The final state still leaves LID_TIPO matching the checked button.
        If RB_DEUDA.Checked = True Then
            LID_TIPO = 2
        ElseIf RB_ACUENTA.Checked = True Then
            LID_TIPO = 1
        End If
    End Sub

    Private Sub GRID_COBROS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_COBROS.DoubleClick
        Try
            ' The debt is validated and saved before a payment is opened, so the payment is edited
            ' against a stored debt. INT_ACCION then switches to edit mode because the debt now
            ' exists.
            If GRID_COBROS.Rows.Count < 1 Then Exit Sub

            If VALIDAR_CONTROLES() = True Then
                If GUARDAR() = True Then
                    INT_ACCION = INT_ACCIONES.MODIFICAR
                    ' The payment ID comes from the grid's ID column, named by the
                    ' LLENAR_GRID_COBROS query.
                    FRM_GASTOS_DETALLE.Ficha(INT_ACCIONES.MODIFICAR, GRID_COBROS.CurrentRow.Cells("ID").Value, 0, False)

                    ' Refrescamos grid
                    Call LLENAR_GRID_COBROS(LID_LOCAL)
                    ' Actualizamos importes / pendiente
                    Call GUARDAR_IMPORTES()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the form closes the dialog, so the ShowDialog call in Ficha returns.
        Me.Dispose()
    End Sub
End Class
