''' <summary>
''' Edits one sales ticket or invoice: its header, line grid, totals and payment method. It stores
''' the document through SQL strings built here, run by shared helpers or read through a web service
''' proxy. Ficha is the entry point: it records whether the form adds or modifies, then either loads
''' lines, header and totals or clears the form and proposes a ticket number, and shows the form
''' modally. Grid events keep each row's defaults, reference data and the totals boxes in step as
''' the user types, and CALCULAR_TOTALES derives the displayed totals from the grid rows. Every save
''' path runs VALIDAR_CONTROLES before GUARDAR, which writes header, totals, lines and loyalty
''' points in that order and leaves LID_LOCAL on the saved header. Form fields carry the action,
''' header id, type and payment method, plus a flag that keeps the client combo's debt warning quiet
''' while the combo is being filled.
''' </summary>
Public Class FRM_FACTURAS_DETALLE

    ''' <summary>
    ''' Action the form is working in, compared against INT_ACCIONES.AÑADIR and
    ''' INT_ACCIONES.MODIFICAR. Ficha sets it, and each successful save path sets it to 1, the value
    ''' the ticket cobros check in VALIDAR_CONTROLES tests for.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' Id of the TBL_FACTURAS_CABECERAS row on screen, 0 until a header is loaded or inserted.
    ''' GUARDAR, the create-invoice path and the refund path reassign it, and the totals, lines,
    ''' cobros, print and delete code all key on it.
    ''' </summary>
    Dim LID_LOCAL As Long = 0
    ''' <summary>
    ''' Value written to TIPO. CARGAR_LINEAS treats 1 as invoice and 2 as ticket. LIMPIAR starts it
    ''' at 2, and VALIDAR_CONTROLES resets it from the radio buttons only when a new document's
    ''' number clashes.
    ''' </summary>
    Dim LID_TIPO As Long = 0
    ''' <summary>
    ''' Payment method 1 to 5, one value per radio (RD_METALICO, RD_TARJETA, RD_VALE, RD_BANCO,
    ''' RD_PAYPAL). PNL_FPAGO_CheckedChanged keeps it in step, and GUARDAR saves it as FPAGO.
    ''' </summary>
    Dim LID_FPAGO As Long = 0
    ''' <summary>
    ''' Client id handed to Ficha in add mode. CARGAR_COMBOS selects it when positive; otherwise the
    ''' combo stays on LID_PRIMER_CLIENTE.
    ''' </summary>
    Dim LID_CLIENTE As Long = 0
    ''' <summary>
    ''' Gate for CMB_CLIENTE_SelectedValueChanged. While it is False, selecting a value in the
    ''' client combo skips the debt query and message, so refilling the combo does not pop up
    ''' warnings.
    ''' </summary>
    Dim BLN_CARGAR_COMBOS As Boolean = False
    Private Sub CMD_SALIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the form ends the ShowDialog call in Ficha without saving anything.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs when Ficha calls ShowDialog, which is after the data has been loaded. Its permission
    ''' checks therefore win over the buttons CARGAR re-enabled during loading.
    ''' </summary>
    Private Sub FRM_FACTURAS_DETALLE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_GUARDAR.Enabled = False
            CMD_ELIMINAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
        End If
        ' ELIMINARADMIN switches delete off by itself, even when the form is not read-only.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then CMD_ELIMINAR.Enabled = False

        Select Case LID_ACTIVIDAD
            Case 3 'Optica
                ImprimirFacturaAmpliadaToolStripMenuItem.Visible = True
            Case Else
                ImprimirFacturaAmpliadaToolStripMenuItem.Visible = False
        End Select


        'PONER EN LAS OPCIONES LOS NOMBRES DE LOS TIPOS DE PAGO
        Try
            ' Relabels the payment radios from TBL_AUX_FPAGO. Ids 1 to 5 map to the five radios
            ' and any other id is ignored. If the service call throws, the empty Catch leaves the
            ' designer labels in place.
            Dim STR_SQL As String = "SELECT * FROM TBL_AUX_FPAGO ORDER BY ID"
            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DTB_DATOS As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTR_DATOS As DataTableReader = DTB_DATOS.CreateDataReader
            While DTR_DATOS.Read

                Dim LID_CONTA As Long = LNG_FILTRO(DTR_DATOS.Item("ID").ToString)
                ' Labels are cut to 8 characters and get a trailing dot when cut. For example,
                ' "Transferencia" (13 characters) becomes "Transfer.", while an 8-character name
                ' such as "Efectivo" stays as it is.
                Dim STR_DESCRIPCION As String = Strings.Left(DTR_DATOS.Item("FPAGO").ToString, 8)
                If DTR_DATOS.Item("FPAGO").ToString.Length > 8 Then STR_DESCRIPCION = STR_DESCRIPCION & "."
                Select Case LID_CONTA
                    Case 1
                        RD_METALICO.Text = STR_DESCRIPCION
                    Case 2
                        RD_TARJETA.Text = STR_DESCRIPCION
                    Case 3
                        RD_VALE.Text = STR_DESCRIPCION
                    Case 4
                        RD_BANCO.Text = STR_DESCRIPCION
                    Case 5
                        RD_PAYPAL.Text = STR_DESCRIPCION

                End Select
            End While
            DTR_DATOS.Close()
            WS.Dispose()
            WS = Nothing
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' sACCION picks the mode. LID means the header id in MODIFICAR but a client to preselect in
    ''' AÑADIR. Any other action value falls through the Select and just shows the form in its
    ''' current state.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)

        'CARGAR VARIABLES DEL MODULO
        INT_ACCION = sACCION

        Select Case sACCION
            Case INT_ACCIONES.MODIFICAR
                LID_LOCAL = LID
                ' Order matters. CARGAR_LINEAS disables save, delete and print and fills the IVA
                ' and employee lists. CARGAR loads the header and re-enables the buttons.
                ' CARGAR_TOTALES runs last because it recomputes the totals from the grid rows
                ' just loaded.
                CARGAR_LINEAS(LID_LOCAL)
                CARGAR(LID_LOCAL)
                CARGAR_TOTALES()

            Case INT_ACCIONES.AÑADIR

                If LID > 0 Then LID_CLIENTE = LID

                CARGAR_COMBOS()

                LIMPIAR()
                ' Proposes a number from OBTENER_ID over the NUMERO of live tickets, padded to 8
                ' digits (57 becomes "00000057"), and locks the box. VALIDAR_CONTROLES can still
                ' replace it if the number is taken when saving.
                TXT_NUMERO.Text = OBTENER_ID("(SELECT * FROM CS_FACTURAS_TICKET WHERE ELIMINADO = 0) AS A", "NUMERO").ToString.PadLeft(8, "0")
                TXT_NUMERO.Enabled = False
                DTP_FECHA.Focus()
        End Select
        ' Blocks until the form is disposed by saving, exiting or deleting.
        Me.ShowDialog()

    End Sub

    '-------------------------------------------------------------------------
    '------------------------ PROCEDIMIENTOS ---------------------------------
    '-------------------------------------------------------------------------

    Private Sub LIMPIAR()
        ' Resets the form to a new cash ticket. LID_TIPO 2 with RD_TICKET and LID_FPAGO 1 with
        ' RD_METALICO are set in pairs so the fields match the radios. The grid and totals are
        ' emptied.
        TXT_NUMERO.Text = ""
        TXT_OBSERVACIONES.Text = ""
        DTP_FECHA.Value = Today
        DTP_HORA.Value = Now
        RD_TICKET.Checked = True
        LID_TIPO = 2
        RD_METALICO.Checked = True
        LID_FPAGO = 1
        LBL_DEUDA.Visible = False
        GRID_LINEAS.Rows.Clear()
        LIMPIAR_TOTALES()
    End Sub

    Private Sub LIMPIAR_TOTALES()


        ' Leaves the boxes blank rather than zero. CALCULAR_TOTALES uses this when the grid holds
        ' no real line.
        TXT_SUMA.Text = ""
        TXT_DTO.Text = ""
        TXT_BASE_IMP.Text = ""
        TXT_IVA.Text = ""
        TXT_TOTAL.Text = ""

    End Sub

    Private Sub CARGAR_COMBOS()

        'Cargar tipos de IVA y Empleados

        Dim STR_SQL As String
        ' Fills the Iva column's list with the user's live rates ordered by VALOR. Grid cells hold
        ' this description text, and GUARDAR maps it back to a rate id with a lookup by
        ' DESCRIPCION.
        STR_SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_SQL = STR_SQL & " ORDER BY VALOR"
        Dim WS As New SoldaVioWs.Services
        WS.Url = STR_SERVIDOR & "/Services.asmx"

        Dim DTB_DATOS As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
        Dim DTR_DATOS As DataTableReader = DTB_DATOS.CreateDataReader
        While DTR_DATOS.Read
            Iva.Items.Add(DTR_DATOS.Item("DESCRIPCION").ToString)
        End While
        DTR_DATOS.Close()
        WS.Dispose()
        WS = Nothing

        ' The combo is filled and the default client selected while BLN_CARGAR_COMBOS is still
        ' False, so these selections raise no debt warning.
        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, False)
        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE

        If LID_CLIENTE > 0 Then CMB_CLIENTE.SelectedValue = LID_CLIENTE

        ' Employee choices are just the numbers 1 to LID_NUMERO_EMPLEADOS. With a count of 0 or
        ' less the loop adds nothing.
        For J As Integer = 1 To LID_NUMERO_EMPLEADOS
            Empleado.Items.Add(J.ToString)
        Next

        BLN_CARGAR_COMBOS = True

    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        ' LID 0 falls back to LID_LOCAL. The client combo is filled, and the debt warning enabled,
        ' before the stored CLIENTE is selected, so opening a document for a client with open
        ' debts can show the message.
        If LID = 0 Then LID = LID_LOCAL
        'Cargar las cabeceras

        Dim STR_SQL As String = ""

        Try
            Call LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.MODIFICAR, False)
            BLN_CARGAR_COMBOS = True
        Catch ex As Exception
        End Try

        ' Only a header belonging to LID_LOGIN is read. If none matches, the loop body never runs
        ' and the fields keep their previous values.
        STR_SQL = "SELECT * FROM TBL_FACTURAS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID

        Try
            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim DTB_DATOS As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTR_DATOS As DataTableReader = DTB_DATOS.CreateDataReader
            While DTR_DATOS.Read

                TXT_NUMERO.Text = STR_FORMATO(DTR_DATOS.Item("NUMERO").ToString.Trim, 6, 2)
                TXT_OBSERVACIONES.Text = STR_FORMATO(DTR_DATOS.Item("OBSERVACIONES").ToString.Trim, 6, 2)

                'Fecha y hora
                If Not DTR_DATOS.Item("FECHA") Is DBNull.Value Then DTP_FECHA.Text = STR_FORMATO(DTR_DATOS.Item("FECHA").ToString, 1, 2)
                ' HORA goes through STR_FORMATO and is then parsed into a DateTime. A value that
                ' does not parse throws, the Catch swallows it, and the remaining header fields of
                ' that row stay unloaded.
                If Not DTR_DATOS.Item("HORA") Is DBNull.Value Then DTP_HORA.Value = DateTime.Parse(STR_FORMATO(DTR_DATOS.Item("HORA").ToString, 5, 2))

                CMB_CLIENTE.SelectedValue = DBL_FILTRO(DTR_DATOS.Item("CLIENTE").ToString.Trim)

                ' The FPAGO text is converted implicitly to Long. Checking a radio then fires
                ' PNL_FPAGO_CheckedChanged, which derives the same value again. A value outside 1
                ' to 5 checks no radio.
                LID_FPAGO = DTR_DATOS.Item("FPAGO").ToString

                Select Case LID_FPAGO

                    Case 1
                        RD_METALICO.Checked = True
                    Case 2
                        RD_TARJETA.Checked = True
                    Case 3
                        RD_VALE.Checked = True
                    Case 4
                        RD_BANCO.Checked = True
                    Case 5
                        RD_PAYPAL.Checked = True
                End Select

            End While
            DTR_DATOS.Close()
            WS.Dispose()
            WS = Nothing


        Catch ex As Exception

        End Try

        ' Turns back on the buttons CARGAR_LINEAS disabled, unless the user is read-only. Delete
        ' also stays off under ELIMINARADMIN.
        If Not BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_GUARDAR.Enabled = True
            If Not BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then CMD_ELIMINAR.Enabled = True
            CMD_IMPRIMIR.Enabled = True
        End If


    End Sub

    Private Sub CARGAR_LINEAS(Optional ByVal LID As Long = 0)
        ' Rebuilds the grid and the type and debt indicators for header LID, with 0 meaning
        ' LID_LOCAL. The buttons disabled here come back only through CARGAR, so every caller
        ' follows this with CARGAR.
        If LID = 0 Then LID = LID_LOCAL
        Dim STR_SQL As String = ""
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = False Then
            CMD_GUARDAR.Enabled = False
            CMD_ELIMINAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
        End If

        'Se llena el combo con los tipos de IVA posibles
        Try

            ' Unlike CARGAR_COMBOS, this list also includes rates marked ELIMINADO, so lines saved
            ' with a rate that was later deleted can still show its description.
            STR_SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN
            STR_SQL = STR_SQL & " ORDER BY VALOR"
            Dim WS As New SoldaVioWs.Services

            WS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim DTB_DATOS As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTR_DATOS As DataTableReader = DTB_DATOS.CreateDataReader
            While DTR_DATOS.Read
                Iva.Items.Add(DTR_DATOS.Item("DESCRIPCION").ToString)
            End While
            DTR_DATOS.Close()
            WS.Dispose()
            WS = Nothing

            'Si activa empleados llenar el combo
            For J As Integer = 1 To LID_NUMERO_EMPLEADOS
                Empleado.Items.Add(J.ToString)
            Next

        Catch ex As Exception
        End Try

        Try

            STR_SQL = "SELECT A.*, B.DESCRIPCION AS DESC_IVA "
            STR_SQL = STR_SQL & " FROM TBL_FACTURAS_LINEAS A "
            STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
            STR_SQL = STR_SQL & " WHERE A.ELIMINADO = 0 AND A.ID_USUARIO = " & LID_LOGIN & " AND A.ID_FACTURA = " & LID

            ' Cleared before querying, so a reload after creating an invoice or a refund replaces
            ' the old rows instead of appending to them.
            GRID_LINEAS.Rows.Clear()

            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim DTB_DATOS As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTR_DATOS As DataTableReader = DTB_DATOS.CreateDataReader
            While DTR_DATOS.Read

                Dim STR_REFERENCIA As String = DTR_DATOS.Item("COD_REFERENCIA").ToString
                ' Codes not found in LISTA_REFERENCIAS (compared in upper case) are shown blank.
                ' Employee numbers above LID_NUMERO_EMPLEADOS become 1; for example, employee 7
                ' with 5 employees configured shows as 1.
                If Not LISTA_REFERENCIAS.Contains(STR_REFERENCIA.ToUpper) Then STR_REFERENCIA = ""
                Dim LID_EPLEADO As Long = LNG_FILTRO(DTR_DATOS.Item("EMPLEADO").ToString)
                If LID_EPLEADO > LID_NUMERO_EMPLEADOS Then LID_EPLEADO = 1
                ' This column order fixes the indexes used everywhere else: 0 line id, 1 reference
                ' id, 2 code, 3 description, 4 quantity, 5 price, 6 IVA description, 7 discount, 8
                ' employee. Loaded rows carry an ID, which makes GRID_LINEAS_RowsAdded skip its
                ' defaults.
                GRID_LINEAS.Rows.Add(STR_FORMATO(DTR_DATOS.Item("ID").ToString, 7, 2), _
                                     STR_FORMATO(DTR_DATOS.Item("ID_REFERENCIA").ToString, 7, 2), _
                                     STR_FORMATO(STR_REFERENCIA, 6, 2), _
                                     STR_FORMATO(DTR_DATOS.Item("DESCRIPCION").ToString, 6, 2), _
                                     STR_FORMATO(DTR_DATOS.Item("CANTIDAD").ToString, 6, 2), _
                                     STR_FORMATO(DTR_DATOS.Item("PRECIO").ToString, 3, 2), _
                                     DTR_DATOS.Item("DESC_IVA").ToString.Trim, _
                                     STR_FORMATO(DTR_DATOS.Item("DESCUENTO").ToString, 2, 3), _
                                     STR_FORMATO(LID_EPLEADO.ToString, 6, 2))
            End While
            DTR_DATOS.Close()
            WS.Dispose()
            WS = Nothing

            Try
                ' TIPO decides the buttons. An invoice (1) cannot create another invoice and hides
                ' the cobros controls. A ticket (2) enables CMD_CREAR_FACTURA and shows the cobros
                ' controls only when TBL_COBROS has rows for it. Other values leave the buttons as
                ' they are.
                STR_SQL = "SELECT TIPO FROM TBL_FACTURAS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID
                LID_TIPO = LNG_SCALAR(STR_SQL)

                Select Case LID_TIPO
                    Case 1 'FACTURA
                        RD_FACTURA.Checked = True
                        CMD_CREAR_FACTURA.Enabled = False
                        LBL_COBRADO.Visible = False
                        CMD_COBROS.Visible = False
                    Case 2 'TICKET 
                        RD_TICKET.Checked = True
                        CMD_CREAR_FACTURA.Enabled = True
                        'VER SI EXISTE EL COBRADO Y MOSTRAR EL BOTON
                        STR_SQL = "SELECT COUNT(*) FROM TBL_COBROS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID_FACTURA = " & LID_LOCAL
                        If LNG_SCALAR(STR_SQL) > 0 Then
                            LBL_COBRADO.Visible = True
                            CMD_COBROS.Visible = True
                        Else
                            LBL_COBRADO.Visible = False
                            CMD_COBROS.Visible = False
                        End If

                End Select

            Catch ex As Exception
            End Try

            Try
                ' DEUDA is read as Long. Zero hides the label, a negative value marks the document
                ' as "Abono", and a positive value is shown as the source order number; for
                ' example, 42 gives "Proviene de Encargo 00000042".
                STR_SQL = "SELECT DEUDA FROM TBL_FACTURAS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID
                Dim LID_DEUDA As Long = LNG_SCALAR(STR_SQL)
                If LID_DEUDA = 0 Then
                    LBL_DEUDA.Visible = False
                ElseIf LID_DEUDA < 0 Then
                    LBL_DEUDA.Text = "Abono"
                    LBL_DEUDA.Visible = True
                ElseIf LID_DEUDA > 0 Then
                    LBL_DEUDA.Text = "Proviene de Encargo " & LID_DEUDA.ToString.PadLeft(8, "0")
                    LBL_DEUDA.Visible = True
                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
        End Try


    End Sub

    Private Sub CARGAR_TOTALES(Optional ByVal LID As Long = 0)
        ' LID 0 falls back to LID_LOCAL.
        If LID = 0 Then LID = LID_LOCAL
        Dim STR_SQL As String = "SELECT * FROM TBL_FACTURAS_TOTALES WHERE ID_USUARIO = " & LID_LOGIN & " AND ID_FACTURA = " & LID

        Try
            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim DTB_DATOS As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTR_DATOS As DataTableReader = DTB_DATOS.CreateDataReader
            While DTR_DATOS.Read

                TXT_SUMA.Text = STR_FORMATO(DTR_DATOS.Item("SUMA").ToString, 3, 2)
                TXT_DTO.Text = STR_FORMATO(DTR_DATOS.Item("DTO").ToString, 3, 2)
                TXT_BASE_IMP.Text = STR_FORMATO(DTR_DATOS.Item("BASE_IMP").ToString, 3, 2)
                TXT_IVA.Text = STR_FORMATO(DTR_DATOS.Item("IVA").ToString, 3, 2)
                TXT_TOTAL.Text = STR_FORMATO(DTR_DATOS.Item("TOTAL").ToString, 3, 2)

            End While
            DTR_DATOS.Close()
            WS.Dispose()
            WS = Nothing

            ' The stored figures just shown are replaced here. CALCULAR_TOTALES clears the boxes
            ' when the grid has no real line and otherwise recomputes them from the grid. The
            ' stored values stay visible only if that call throws, because the Catch swallows the
            ' error.
            CALCULAR_TOTALES()


        Catch ex As Exception

        End Try

    End Sub


    Private Sub CMD_GUARDAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' The form closes only when validation and every write in GUARDAR succeed. Otherwise it
        ' stays open with the user's data intact.
        If VALIDAR_CONTROLES() Then

            If GUARDAR() Then
                Me.Dispose()
            End If

        End If


    End Sub


    ''' <summary>
    ''' Writes the header, totals, lines and points for the current form state and returns False at
    ''' the first failed statement, after showing a message. Statements that already ran are not
    ''' undone here.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""

        '-----------------------------------------------------------------------------------------------------
        ' FACTURA CABECERAS
        '-----------------------------------------------------------------------------------------------------

        Select Case INT_ACCION
            Case INT_ACCIONES.MODIFICAR
                'MODIFICAR
                STR_SQL = "UPDATE TBL_FACTURAS_CABECERAS SET"
                ' The update is limited to LID_LOCAL and the logged-in user. TIPO and FPAGO come
                ' from the form fields, not from the radios directly.
                STR_SQL = STR_SQL & " NUMERO = " & SQL_FORMATO(TXT_NUMERO.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " OBSERVACIONES = " & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL = STR_SQL & " HORA = " & SQL_FORMATO(DTP_HORA.Text, 5, 2) & ","
                STR_SQL = STR_SQL & " CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & ","
                STR_SQL = STR_SQL & " TIPO = " & LID_TIPO & ","
                STR_SQL = STR_SQL & " FPAGO = " & LID_FPAGO
                STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                If Not SQL_QUERY(STR_SQL) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                    Return False
                End If

            Case INT_ACCIONES.AÑADIR
                'AÑADIR

                LID_LOCAL = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")

                'FACTURA CABECERA
                STR_SQL = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, OBSERVACIONES, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
                ' DEUDA and ELIMINADO are inserted as 0, so a new document has no source order and
                ' is live.
                STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_NUMERO.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_HORA.Text, 5, 2) & ","
                STR_SQL = STR_SQL & COMBO_FORMATO(CMB_CLIENTE) & ","
                STR_SQL = STR_SQL & LID_TIPO & "," & LID_FPAGO & ",0,0)"

                If Not SQL_QUERY(STR_SQL) Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                    Return False
                End If
                ' The inserted header's id is then found as the highest ID with the same number,
                ' type, client and user, replacing the OBTENER_ID value. Totals, lines and points
                ' below are keyed on this id.
                LID_LOCAL = LNG_SCALAR("SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS WHERE NUMERO = " & SQL_FORMATO(TXT_NUMERO.Text, 6, 2) & " AND TIPO = " & LID_TIPO & " AND CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_USUARIO = " & LID_LOGIN)

        End Select

        '-----------------------------------------------------------------------------------------------------
        ' FACTURA TOTALES
        '-----------------------------------------------------------------------------------------------------

        If LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & LID_LOCAL) > 0 Then

            ' Totals are upserted: the row is updated when one exists for this header and inserted
            ' otherwise. The values come from the text boxes, which VALIDAR_CONTROLES has just
            ' recomputed from the grid.
            STR_SQL = "UPDATE TBL_FACTURAS_TOTALES SET"
            STR_SQL = STR_SQL & " SUMA = " & SQL_FORMATO(TXT_SUMA.Text, 2, 2) & ","
            STR_SQL = STR_SQL & " DTO = " & SQL_FORMATO(TXT_DTO.Text, 2, 2) & ","
            STR_SQL = STR_SQL & " BASE_IMP = " & SQL_FORMATO(TXT_BASE_IMP.Text, 2, 2) & ","
            STR_SQL = STR_SQL & " IVA = " & SQL_FORMATO(TXT_IVA.Text, 2, 2) & ","
            STR_SQL = STR_SQL & " TOTAL = " & SQL_FORMATO(TXT_TOTAL.Text, 2, 2)
            STR_SQL = STR_SQL & " WHERE ID_FACTURA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN


        Else

            STR_SQL = "INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
            STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_SUMA.Text, 2, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_DTO.Text, 2, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_BASE_IMP.Text, 2, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_IVA.Text, 2, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ")"


        End If

        If Not SQL_QUERY(STR_SQL) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        '-----------------------------------------------------------------------------------------------------
        ' FACTURA LINEAS
        '-----------------------------------------------------------------------------------------------------

        Select Case INT_ACCION
            Case INT_ACCIONES.AÑADIR

                ' Rows.Count - 2 leaves out the last row, the grid's blank entry row. Each line's
                ' IVA description is turned back into a rate id before the insert.
                For J As Integer = 0 To GRID_LINEAS.Rows.Count - 2

                    'Obtener el id del iva que hay en el combo
                    Dim STR_IVA As String = GRID_LINEAS.Item(6, J).Value.ToString
                    STR_SQL = "SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND DESCRIPCION = " & SQL_FORMATO(STR_IVA, 6, 2)
                    Dim LID_TIPO_IVA As Long = LNG_SCALAR(STR_SQL)

                    'AÑADIR
                    STR_SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                    STR_SQL = STR_SQL & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                    STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(1, J).Value.ToString, 7, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(2, J).Value.ToString, 6, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(3, J).Value.ToString, 6, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(4, J).Value.ToString, 7, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(5, J).Value.ToString, 2, 2) & ","
                    STR_SQL = STR_SQL & LID_TIPO_IVA & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(7, J).Value.ToString, 2, 3) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(8, J).Value.ToString, 7, 2) & ",0)"

                    If Not SQL_QUERY(STR_SQL) Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                Next

            Case INT_ACCIONES.MODIFICAR
                'MODIFICAR

                Dim STR_IDS As String = ""

                For J As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                    ' Column 0 holds the database id of loaded lines. Rows added on screen have
                    ' none, so the existence check below fails for them and they are inserted
                    ' instead.
                    Dim LID_ROW_LINEA As Long = GRID_LINEAS.Rows.Item(J).Cells.Item(0).Value
                    'Obtener el id del iva que hay en el combo
                    Dim STR_IVA As String = GRID_LINEAS.Item(6, J).Value.ToString
                    STR_SQL = "SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN & " AND DESCRIPCION = " & SQL_FORMATO(STR_IVA, 6, 2)
                    Dim LID_TIPO_IVA As Long = LNG_SCALAR(STR_SQL)

                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_LINEAS WHERE ID = " & LID_ROW_LINEA & " AND ID_FACTURA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN) > 0 Then

                        STR_SQL = " UPDATE TBL_FACTURAS_LINEAS SET"
                        STR_SQL = STR_SQL & " ID_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(1, J).Value.ToString, 7, 2) & ","
                        STR_SQL = STR_SQL & " COD_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Item(2, J).Value.ToString, 6, 2) & ","
                        STR_SQL = STR_SQL & " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(3, J).Value.ToString, 6, 2) & ","
                        STR_SQL = STR_SQL & " CANTIDAD = " & SQL_FORMATO(GRID_LINEAS.Item(4, J).Value.ToString, 7, 2) & ","
                        STR_SQL = STR_SQL & " PRECIO = " & SQL_FORMATO(GRID_LINEAS.Item(5, J).Value.ToString, 2, 2) & ","
                        STR_SQL = STR_SQL & " IVA = " & LID_TIPO_IVA & ","
                        STR_SQL = STR_SQL & " DESCUENTO = " & SQL_FORMATO(GRID_LINEAS.Item(7, J).Value.ToString, 2, 3) & ","
                        STR_SQL = STR_SQL & " EMPLEADO = " & SQL_FORMATO(GRID_LINEAS.Item(8, J).Value.ToString, 7, 2)
                        STR_SQL = STR_SQL & " WHERE ID = " & LID_ROW_LINEA & " AND ID_USUARIO = " & LID_LOGIN

                        If Not SQL_QUERY(STR_SQL) Then
                            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                            Return False
                        End If

                    Else

                        ' For an inserted line, the id recorded in STR_IDS is the value OBTENER_ID
                        ' returns here. The INSERT itself does not set ID.
                        LID_ROW_LINEA = OBTENER_ID("TBL_FACTURAS_LINEAS", "ID")

                        STR_SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                        STR_SQL = STR_SQL & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(1, J).Value.ToString, 7, 2) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(2, J).Value.ToString, 6, 2) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(3, J).Value.ToString, 6, 2) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(4, J).Value.ToString, 7, 2) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(5, J).Value.ToString, 2, 2) & ","
                        STR_SQL = STR_SQL & LID_TIPO_IVA & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(7, J).Value.ToString, 2, 3) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(8, J).Value.ToString, 7, 2) & ",0)"

                        If Not SQL_QUERY(STR_SQL) Then
                            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                            Return False
                        End If

                    End If

                    ' Every line still in the grid adds its id, building a list such as
                    ' "15,16,31,". The trailing comma is cut below.
                    STR_IDS = STR_IDS & LID_ROW_LINEA.ToString & ","

                Next

                If STR_IDS <> "" Then
                    STR_IDS = STR_IDS.Substring(0, Len(STR_IDS) - 1)

                    ' Lines of this header whose id is not in the list are soft-deleted with
                    ' ELIMINADO = 1; this is how rows removed from the grid disappear. Validation
                    ' requires at least one line, so the list is normally non-empty.
                    STR_SQL = "UPDATE TBL_FACTURAS_LINEAS SET ELIMINADO = 1 WHERE ID_FACTURA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " AND ID NOT IN (" & STR_IDS & ")"

                    If Not SQL_QUERY(STR_SQL) Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
                        Return False
                    End If

                End If

        End Select

        '-----------------------------------------------------------------------------------------------------
        ' MARKETING : PUNTOS DE REGALO
        '-----------------------------------------------------------------------------------------------------

        Dim BLN_ES_CLIENTE As Boolean = LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES WHERE ID = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_USUARIO = " & LID_LOGIN) <> 0
        Dim DBL_EUROS As Double = DBL_SCALAR("SELECT EUROS FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN)
        Dim LID_PUNTOS_REPARTIR As Long = LNG_SCALAR("SELECT PUNTOS FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN)

        If DBL_EUROS > 0 And LID_PUNTOS_REPARTIR > 0 Then

            STR_SQL = ""
            ' Points = total / EUROS × PUNTOS. For example, a 50,00 total with EUROS 10 and PUNTOS
            ' 2 gives 50 / 10 × 2 = 10 points. A total below EUROS can come out as 0, and then
            ' nothing is recorded.
            Dim LID_PUNTOS_ENTREGADOS As Long = LNG_FILTRO(DBL_FILTRO(TXT_TOTAL.Text) / DBL_EUROS * LID_PUNTOS_REPARTIR)

            If BLN_PUNTOS And BLN_ES_CLIENTE And LID_PUNTOS_ENTREGADOS > 0 Then

                Select Case INT_ACCION
                    Case INT_ACCIONES.AÑADIR
                        STR_SQL = "INSERT INTO TBL_CLIENTES_PUNTOS (ID_USUARIO, ID_FACTURA, FECHA, PUNTOS, PUNTOS_USADOS, USADOS, CANJEO, ELIMINADO) VALUES ("
                        STR_SQL = STR_SQL & LID_LOGIN & "," & LID_LOCAL & "," & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                        STR_SQL = STR_SQL & LID_PUNTOS_ENTREGADOS & ",0,0,0,0)"
                    Case INT_ACCIONES.MODIFICAR
                        ' On modify, points are offered only when this header has no live points
                        ' row, so re-saving an edited ticket does not credit it twice. Points
                        ' already stored are not adjusted to a changed total.
                        If LNG_SCALAR("SELECT ID FROM TBL_CLIENTES_PUNTOS WHERE ELIMINADO = 0 AND ID_FACTURA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN) = 0 Then
                            Dim STR_MENSAJE As String = "SE HA DETECTADO QUE EL CLIENTE NO HA ACUMULADO LOS PUNTOS DE ESTE TICKET/FACTURA. ¿DESEA ACUMULARLOS AHORA?"
                            If MsgBox(STR_MENSAJE, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                STR_SQL = "INSERT INTO TBL_CLIENTES_PUNTOS (ID_USUARIO, ID_FACTURA, FECHA, PUNTOS, PUNTOS_USADOS, USADOS, CANJEO, ELIMINADO) VALUES ("
                                STR_SQL = STR_SQL & LID_LOGIN & "," & LID_LOCAL & "," & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                                STR_SQL = STR_SQL & LID_PUNTOS_ENTREGADOS & ",0,0,0,0)"

                            End If
                        End If

                End Select

            End If

            ' STR_SQL was reset to "" before the points branch, so this runs only when an INSERT
            ' was built above.
            If STR_SQL <> "" Then

                If Not SQL_QUERY(STR_SQL) Then
                    MsgBox("ERROR AÑADIENDO LINEA DE PUNTOS")
                    Return False
                End If

            End If

        End If
        ' The action becomes 1 after a successful save, with LID_LOCAL holding the saved header
        ' for the print, refund and invoice paths that follow.
        INT_ACCION = 1

        Return True


    End Function

    Private Sub CMD_CLIENTE_NUEVO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE_NUEVO.Click
        ' The new client's id is taken before the client form opens and selected after it closes.
        ' If no combo entry has that id, for example because the user cancelled, the combo text is
        ' empty and the default client is selected instead.
        Dim LID_CODIGO_ALMACENADO As Long = OBTENER_ID("TBL_CLIENTES", "ID")

        'Lanzar pantalla de introducción del cliente
        FRM_CLIENTES_DETALLE.Ficha(INT_ACCIONES.AÑADIR)

        'Refrescar combo pero no llamar a seleccion de cliente
        BLN_CARGAR_COMBOS = False

        ' Refilling while BLN_CARGAR_COMBOS is False keeps the debt warning from firing on the
        ' refill and on the reselection.
        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCION, True)
        CMB_CLIENTE.SelectedValue = LID_CODIGO_ALMACENADO
        If CMB_CLIENTE.Text = "" Then CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
        BLN_CARGAR_COMBOS = True


    End Sub

    Private Sub CALCULAR_TOTALES()

        ' Prices are treated as tax-inclusive. For each row, amount = quantity × price, discount =
        ' amount × dto / 100, and taxable base = discounted amount × 100 / (rate + 100). IVA is
        ' then whatever remains between the discounted sum and the summed bases.
        Dim DBL_SUMA As Double = 0
        Dim DBL_IMPORTE As Double = 0
        Dim DBL_BASE_IMP As Double = 0
        Dim DBL_BASE_IMP_UNIDAD As Double = 0
        Dim DBL_DTO As Double = 0
        Dim DBL_IVA As Double = 0
        Dim DBL_TOTAL As Double = 0
        Dim DBL_DTO_UNIDAD As Double = 0

        ' A RowCount below 2 means only the blank entry row is present.
        If GRID_LINEAS.RowCount < 2 Then
            'No hay linea
            LIMPIAR_TOTALES()
        Else
            'Calcular la suma de las lineas
            For J As Integer = 0 To GRID_LINEAS.Rows.Count - 1
                ' Worked row: quantity 2, price 12,10, dto 10 and a rate cell read as 21 give
                ' amount 24,20, discount 2,42 and base (24,20 − 2,42) × 100 / 121 = 18,00. As the
                ' only line, that gives IVA 24,20 − 2,42 − 18,00 = 3,78 and total 21,78. Quantity
                ' goes through CLng, so it counts as a whole number.
                DBL_IMPORTE = CLng(GRID_LINEAS.Rows.Item(J).Cells.Item(4).Value) * CDbl(GRID_LINEAS.Rows.Item(J).Cells.Item(5).Value)
                DBL_SUMA = DBL_SUMA + DBL_IMPORTE
                DBL_DTO_UNIDAD = DBL_IMPORTE * DBL_FILTRO(GRID_LINEAS.Rows.Item(J).Cells.Item(7).Value) / 100
                DBL_DTO = DBL_DTO + DBL_DTO_UNIDAD
                DBL_BASE_IMP_UNIDAD = (DBL_IMPORTE - DBL_DTO_UNIDAD) * 100 / (DBL_FILTRO(GRID_LINEAS.Rows.Item(J).Cells.Item(6).Value) + 100)
                DBL_BASE_IMP = DBL_BASE_IMP + DBL_BASE_IMP_UNIDAD

            Next

            DBL_IVA = DBL_SUMA - DBL_DTO - DBL_BASE_IMP
            DBL_TOTAL = DBL_SUMA - DBL_DTO

            'Pasarle los datos al TXT
            TXT_SUMA.Text = STR_FORMATO(DBL_SUMA.ToString, 3, 2)
            TXT_DTO.Text = STR_FORMATO(DBL_DTO.ToString, 3, 2)
            TXT_BASE_IMP.Text = STR_FORMATO(DBL_BASE_IMP.ToString, 3, 2)
            TXT_IVA.Text = STR_FORMATO(DBL_IVA.ToString, 3, 2)
            TXT_TOTAL.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)

        End If

    End Sub

    '--------------------------------------------------------------------
    ' EVENTOS GRID -------- CELL END EDIT ----------------------
    '--------------------------------------------------------------------
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit
        ' Acts on the current cell's column rather than on e, which lets GRID_LINEAS_RowValidated
        ' reuse this handler with other event args. Each handled column normalises its value and
        ' then recomputes the totals.
        Dim STR_SQL As String = ""

        ' Reference code column: the typed code is resolved to a reference. Lookups are scoped by
        ' group when LID_GRUPO is positive and BLN_REFERENCIAS is set, and by the logged-in user
        ' otherwise; every lookup below repeats that scoping.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then

            Dim STR_REFERENCIA As String = GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value
            If STR_REFERENCIA Is Nothing Then Exit Sub
            'Buscar su ID
            STR_SQL = "Select ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 And UPPER(CODIGO) = " & SQL_FORMATO(STR_REFERENCIA, 6, 2).ToString.ToUpper
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL = STR_SQL & " And ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL = STR_SQL & " And ID_USUARIO = " & LID_LOGIN
            End If

            Dim LID_REFERENCIA As Long = LNG_SCALAR(STR_SQL)
            ' An unknown code is wiped and nothing else changes, so the line keeps any reference
            ' id, name and price it had before.
            If LID_REFERENCIA = 0 Then
                GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
                Exit Sub
            End If

            'Buscar al id_iva
            STR_SQL = "Select IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA

            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL = STR_SQL & " And ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL = STR_SQL & " And ID_USUARIO = " & LID_LOGIN
            End If

            ' The reference's IVA id is turned into a rate VALOR. That value is later matched to a
            ' description among the user's live rates when the IVA cell needs filling.
            Dim LID_IVA_OPTICA As Long = LNG_SCALAR(STR_SQL)
            Dim DBL_IVA As Double = DBL_SCALAR("Select VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA_OPTICA)

            'Asignar el ID de la referencia
            GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_REFERENCIA
            ' Si no hay nombre, meterlo
            If GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                STR_SQL = "Select DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL = STR_SQL & " And ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL = STR_SQL & " And ID_USUARIO = " & LID_LOGIN
                End If

                GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL)
            End If
            ' Si el precio esta en blanco meter el PVP
            If LNG_FILTRO(GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value) = 0 Then
                STR_SQL = "Select PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL = STR_SQL & " And ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL = STR_SQL & " And ID_USUARIO = " & LID_LOGIN
                End If
                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR(STR_SQL), 3, 2)
            End If
            ' Si no hay IVA meter el IVA que sea
            If LNG_FILTRO(GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value) = 0 Then GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("Select DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND VALOR = " & DBL_IVA & " And ID_USUARIO = " & LID_LOGIN)


            CALCULAR_TOTALES()

        End If
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            ' A quantity left as "", "0" or "00" becomes 1.
            If GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "" Or GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0" Or GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00" Then GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"


            CALCULAR_TOTALES()

        End If
        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            ' An emptied price becomes the same "0,00 " plus SIMBOLO placeholder that RowsAdded
            ' uses. Any other value is reformatted.
            If GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
            Else
                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value, 3, 2)
            End If


            CALCULAR_TOTALES()

        End If
        If GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            ' An emptied discount becomes "0", which CALCULAR_TOTALES reads as no discount.
            If GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            Else
                GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value, 2, 3)
            End If


            CALCULAR_TOTALES()

        End If


    End Sub
    ''' <summary>
    ''' Attaching a handler, even an empty one, stops DataGridView from showing its default error
    ''' dialog. The unconvertible value is left in the cell.
    ''' </summary>
    Private Sub GRID_LINEAS_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GRID_LINEAS.DataError
        'Evita el error al meter una letra en el campo cantidad, pero no quita el error
    End Sub

    ''' <summary>
    ''' DataGridView reuses its editing controls across cells, so each handler is removed before it
    ''' is added again. Without that, one keystroke would run VALIDAR_KEYPRESS or VALIDAR_KEYDOWN
    ''' once per earlier edit. Autocomplete is switched off explicitly for other columns because the
    ''' same TextBox also serves column 2.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing
        'SI LO QUE EDITO ES UN TEXTBOX (EN LA COLUMNA REFERENCIA TIENE AUTOCOMPLETADO, EN LAS DEMAS NO)
        If TypeOf e.Control Is TextBox Then
            Dim EDIT As TextBox = e.Control

            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                EDIT.AutoCompleteCustomSource = LISTA_REFERENCIAS
                EDIT.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                EDIT.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else
                EDIT.AutoCompleteCustomSource = Nothing
                EDIT.AutoCompleteMode = AutoCompleteMode.None
                EDIT.AutoCompleteSource = AutoCompleteSource.None
            End If

            RemoveHandler EDIT.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler EDIT.KeyPress, AddressOf VALIDAR_KEYPRESS

            RemoveHandler EDIT.KeyDown, AddressOf VALIDAR_KEYDOWN
            AddHandler EDIT.KeyDown, AddressOf VALIDAR_KEYDOWN

        End If

        ' For combo cells the selection handler is attached here. VALIDAR_SelectedValueChanged
        ' removes it again after it fires once.
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            Dim EDIT As DataGridViewComboBoxEditingControl = e.Control
            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                EDIT.DropDownStyle = ComboBoxStyle.DropDown
                EDIT.AutoCompleteMode = AutoCompleteMode.Suggest
            End If
            RemoveHandler EDIT.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
            AddHandler EDIT.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged

        End If

    End Sub

    Private Sub VALIDAR_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Commits an IVA choice at once: the picked description is written into the cell and
        ' EndEdit is called, so CALCULAR_TOTALES uses the new rate without waiting for the user to
        ' leave the cell.
        Dim CMB As ComboBox = CType(sender, ComboBox)
        Dim STR_SQL As String = ""

        If GRID_LINEAS.CurrentCell.ColumnIndex = 6 Then 'Iva
            GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = CMB.Items(CMB.SelectedIndex).ToString
            GRID_LINEAS.EndEdit()
            CALCULAR_TOTALES()

        End If

        ' Detached after one selection. EditingControlShowing attaches it again for the next combo
        ' edit.
        RemoveHandler CMB.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged

    End Sub

    Private Sub VALIDAR_KEYDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' F2 in the description column searches references whose DESCRIPCION contains the typed
        ' text. If one is picked, the whole row is overwritten: id, code, name, PVP price, IVA,
        ' quantity 1, discount 0 and the current LID_EMPLEADO.
        Dim STR_SQL As String = ""

        If GRID_LINEAS.CurrentCell.ColumnIndex = 3 Then 'Descripcion
            Select Case e.KeyCode
                Case Keys.F2

                    ' EndEdit commits the typed text first, so the Nombre cell holds it for the
                    ' search.
                    GRID_LINEAS.EndEdit()
                    If GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Exit Sub
                    Dim STR_NOMBRE As String = STR_FILTRO(GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value)
                    ' The search list is limited to the user's own references, while the detail
                    ' lookups below switch to group scope when LID_GRUPO and BLN_REFERENCIAS allow
                    ' it.
                    STR_SQL = "Select ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 And ID_USUARIO = " & LID_LOGIN & " And DESCRIPCION Like '%" & STR_NOMBRE & "%'"

                    FRM_SELECCION.FICHA(STR_SQL, "BUSCAR REFERENCIA")
                    Dim LID_BUSCADO As Long = FRM_SELECCION.ID_BUSCADO

                    ' A result of 0 or less, such as closing the search without choosing, leaves
                    ' the row as typed.
                    If LID_BUSCADO > 0 Then
                        STR_SQL = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If

                        Dim LID_IVA_OPTICA As Long = LNG_SCALAR(STR_SQL)
                        Dim DBL_IVA As Double = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA_OPTICA)

                        GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_BUSCADO
                        STR_SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL)

                        STR_SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL)

                        STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR(STR_SQL), 3, 2)

                        GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND VALOR = " & DBL_IVA)
                        GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
                        GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
                        GRID_LINEAS.Item("empleado", GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString

                        CALCULAR_TOTALES()
                    End If

            End Select

        End If

    End Sub

    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Quantity accepts digits, backspace and a minus sign only as the first character. So "-3"
        ' can be typed, but a "-" after "3" is dropped.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then 'Cantidad
            If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) And e.KeyChar <> "-" Then e.KeyChar = ""
            If e.KeyChar = "-" Then
                If DirectCast(sender, TextBox).Text.Length > 0 Then e.KeyChar = ""
            End If

        End If

        ' Price and discount turn "." into "," and accept one comma, which cannot come first. For
        ' example, typing "12.5" gives "12,5", and a second "," is dropped.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Or GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then 'Precio y Dtos en la linea
            If e.KeyChar = "." Then e.KeyChar = ","
            If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) And Not e.KeyChar = "," And Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Cancel) Then e.KeyChar = ""
            If e.KeyChar = "," Then 'Meter la coma
                If DirectCast(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
                If InStr(DirectCast(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
            End If
        End If


    End Sub

    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded
        ' Defaults apply only to rows without a database ID, so rows loaded by CARGAR_LINEAS keep
        ' their stored values. The handler works on CurrentRow rather than e.RowIndex and exits
        ' when there is no current row.
        If GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub
        ' The default rate description is looked up from LID_IVA_DEFECTO on every added row,
        ' before the code knows whether the row needs it.
        Dim STR_IVA_DEFECTO As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA_DEFECTO & " AND ID_USUARIO = " & LID_LOGIN)

        If GRID_LINEAS.Item("ID", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then

            If GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            If GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            If GRID_LINEAS.Item("empleado", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("empleado", GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString
            If GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
            If GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA_DEFECTO

        End If

    End Sub

    Private Sub GRID_LINEAS_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GRID_LINEAS.RowsRemoved
        ' Deleting a row recomputes the totals. Any exception from that is ignored.
        Try

            CALCULAR_TOTALES()

        Catch ex As Exception

        End Try

    End Sub
    Private Sub GRID_LINEAS_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.RowValidated
        ' Leaving a row reruns CellEndEdit's handling of the current column and then recomputes
        ' the totals, whichever column that is.
        GRID_LINEAS_CellEndEdit(sender, e)
        CALCULAR_TOTALES()

    End Sub

    Private Function VALIDAR_CONTROLES() As Boolean
        ' Has side effects that GUARDAR relies on: it commits the pending cell edit, recomputes
        ' totals, pads the number, may renumber a new document, sets empty reference cells to ""
        ' and may open the cobros form. All of this happens before GUARDAR reads the form.
        Dim STR_SQL As String = ""

        'REVISAR TOTALES Y LINEAS, PRIMERO LINEAS, LUEGO TOTALES
        GRID_LINEAS.EndEdit()
        CALCULAR_TOTALES()

        If TXT_NUMERO.Text = "" Then
            MsgBox("EL CAMPO NUMERO DE FACTURA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_NUMERO.Focus()
            Return False
        End If

        'Formatear el numero con los ceros de rigor
        TXT_NUMERO.Text = TXT_NUMERO.Text.PadLeft(8, "0")

        ' The number is padded first ("123" becomes "00000123"), so the check compares padded
        ' numbers. Numbers must be unique per type among the user's live documents, and a document
        ' being modified is left out of its own check.
        STR_SQL = "SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_SQL = STR_SQL & " AND NUMERO = " & SQL_FORMATO(TXT_NUMERO.Text, 6, 2)
        STR_SQL = STR_SQL & " AND TIPO = " & LID_TIPO

        If INT_ACCION = INT_ACCIONES.MODIFICAR Then
            STR_SQL = STR_SQL & " AND ID <> " & LID_LOCAL
        End If

        ' On a clash, a modified document is rejected. A new one is renumbered without asking,
        ' from the view for the checked type, which also sets LID_TIPO from the radios. If neither
        ' radio is checked, the clashing number is kept.
        If LNG_SCALAR(STR_SQL) > 0 Then
            Select Case INT_ACCION
                Case INT_ACCIONES.MODIFICAR
                    MsgBox("YA EXISTE UNA FACTURA CON ESTE CÓDIGO")
                    TXT_NUMERO.Focus()
                    Return False
                Case INT_ACCIONES.AÑADIR

                    If RD_FACTURA.Checked Then
                        LID_TIPO = 1
                        TXT_NUMERO.Text = OBTENER_ID("(SELECT * FROM CS_FACTURAS_FACTURA WHERE ELIMINADO = 0) AS A", "NUMERO").ToString.PadLeft(8, "0")
                    ElseIf RD_TICKET.Checked Then
                        LID_TIPO = 2
                        TXT_NUMERO.Text = OBTENER_ID("(SELECT * FROM CS_FACTURAS_TICKET WHERE ELIMINADO = 0) AS A", "NUMERO").ToString.PadLeft(8, "0")
                    End If

            End Select
        End If


        ' COMBO_FORMATO must give numeric text here; 0 means no client is chosen.
        If CDbl(COMBO_FORMATO(CMB_CLIENTE)) = 0 Then
            MsgBox("EL CAMPO CLIENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CMB_CLIENTE.Focus()
            Return False
        End If

        'Controlar que hay al menos una linea
        If GRID_LINEAS.RowCount < 2 Then
            MsgBox("DEBE INTRODUCIR LINEAS EN LA FACTURA PARA PODER GUARDARLA... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            GRID_LINEAS.Focus()
            Return False
        End If

        'Revisar que no esten vacias la referencias, que tengan descripcion, etc...
        For J As Integer = 0 To GRID_LINEAS.Rows.Count - 2

            ' Rows.Count - 2 again skips the blank entry row. Empty reference id and code cells
            ' are set to "" so that the .ToString calls in GUARDAR do not meet Nothing.
            If GRID_LINEAS.Rows.Item(J).Cells.Item(1).Value Is Nothing Then GRID_LINEAS.Rows.Item(J).Cells.Item(1).Value = ""

            If GRID_LINEAS.Rows.Item(J).Cells.Item(2).Value Is Nothing Then GRID_LINEAS.Rows.Item(J).Cells.Item(2).Value = ""

            'Controlar que tiene descripcion

            If GRID_LINEAS.Rows.Item(J).Cells.Item(3).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If

            'Controlar que se ha asignado un Empleado en cada linea 
            If GRID_LINEAS.Rows.Item(J).Cells.Item(8).Value = "" Then
                MsgBox("SE HAN ENCONTRADO LINEAS SIN EMPLEADO ASIGNADO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            End If
        Next

        ' Compares the ticket total with the net collected, SUM(COBRADO) − SUM(CAMBIO). For
        ' example, 60,00 paid with 10,00 change nets 50,00, so a 50,00 total passes, while a total
        ' changed to 45,00 opens FRM_COBROS to adjust the payments. A RESULTADO of 0 then cancels
        ' the save.
        If LID_TIPO = 2 And INT_ACCION = 1 Then 'ES UN TICKET Y ESTAMOS EN MODIFICACION Y TENEMOS QUE CONTROLAR LOS COBROS
            'VER SI EXISTEN COBROS DE ESE TICKET
            STR_SQL = "SELECT COUNT(*) FROM TBL_COBROS WHERE ID_FACTURA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            Dim LID_COBROS As Long = LNG_SCALAR(STR_SQL)
            If LID_COBROS > 0 Then
                'SI EXISTEN COBROS SUMA LAS CANTIDADES NETA COBRADAS
                ' SI LA SUMA DE LAS CANTIDADES NETAS ES DISTINTO DEL TOTAL DE LA FACTURA DEJAR CONTINUAR CAMBIANDO LOS COBROS
                STR_SQL = "SELECT SUM(COBRADO) - SUM(CAMBIO) FROM TBL_COBROS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID_FACTURA = " & LID_LOCAL
                Dim DBL_NETO_COBROS As Double = DBL_SCALAR(STR_SQL)

                If DBL_FILTRO(TXT_TOTAL.Text) <> DBL_NETO_COBROS Then
                    FRM_COBROS.Ficha(INT_ACCIONES.MODIFICAR, LID_LOCAL, DBL_FILTRO(TXT_TOTAL.Text))
                    If FRM_COBROS.RESULTADO = 0 Then
                        Return False
                    End If
                End If
            End If
        End If
        
        Return True

    End Function


    '-------------------------------------------------------------------------
    '------------------------ EVENTOS ---------------------------------
    '-------------------------------------------------------------------------

    Private Sub PNL_FPAGO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RD_METALICO.CheckedChanged, RD_TARJETA.CheckedChanged, RD_VALE.CheckedChanged, _
        RD_BANCO.CheckedChanged, RD_PAYPAL.CheckedChanged
        ' Fires for the radio being unchecked and for the one being checked, but reads the
        ' currently checked radio each time, so LID_FPAGO ends on the selected method. If none is
        ' checked, it keeps its old value.
        If RD_METALICO.Checked Then
            LID_FPAGO = 1
        ElseIf RD_TARJETA.Checked Then
            LID_FPAGO = 2
        ElseIf RD_VALE.Checked Then
            LID_FPAGO = 3
        ElseIf RD_BANCO.Checked Then
            LID_FPAGO = 4
        ElseIf RD_PAYPAL.Checked Then
            LID_FPAGO = 5
        End If

    End Sub

    Private Sub CMD_PERSONALIZAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_PERSONALIZAR.Click
        ' Opens the configuration dialog modally. Nothing on this form is reloaded afterwards.
        FRM_FACTURAS_CONFIGURACION.ShowDialog()

    End Sub


    Private Sub CMD_CLIENTE_DEPASO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE_DEPASO.Click
        ' Selecting the default client does raise SelectedValueChanged, but the debt query
        ' excludes LID_PRIMER_CLIENTE, so no warning appears.
        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
    End Sub

    Private Sub CMD_CREAR_FACTURA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_CREAR_FACTURA.Click
        ' Turns the current ticket into a new invoice. The ticket is validated and saved first, so
        ' the copy reads current rows. The user may stop if an invoice already refers to this
        ' ticket, and on success the form reloads showing the new invoice.
        Dim STR_SQL As String = ""

        If VALIDAR_CONTROLES() = False Then
            Exit Sub
        End If


        If Not GUARDAR() Then Exit Sub

        '-----------------------------------------------------------------------------------------------------
        ' VALIDACIONES ESPECIFICAS DE FACTURAS
        '-----------------------------------------------------------------------------------------------------

        STR_SQL = "SELECT ID FROM CS_REPORT_FACTURAS_RESUMEN WHERE TIPO = 1 AND ID_USUARIO = " & LID_LOGIN & " AND ID_TICKET = " & LID_LOCAL
        ' TIPO 1 rows in the report view carrying this ticket's id mark an invoice already created
        ' from it. Answering No stops here, after the ticket has already been saved.
        If LNG_SCALAR(STR_SQL) > 0 Then
            If MsgBox("YA EXISTE UNA FACTURA CREADA A PARTIR DE ESTE TICKET. ¿DESEA CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        'CALCULAR EL ID DE LA FACTURA QUE SE VA A GENERAR
        Dim LID_FACTURA As Long = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")

        ' LID_FACTURA comes from the same OBTENER_ID call that GUARDAR_FACTURA uses for its new
        ' header, and it becomes LID_LOCAL on success.
        If GUARDAR_FACTURA() Then
            MsgBox("FACTURA CREADA CORRECTAMENTE A PARTIR DEL TICKET")
            LID_LOCAL = LID_FACTURA
            INT_ACCION = 1

            ' Reloads in the same order as Ficha, lines, totals, then header, so the buttons
            ' CARGAR_LINEAS disabled come back on.
            CARGAR_LINEAS(LID_LOCAL)
            CARGAR_TOTALES(LID_LOCAL)

            CARGAR(LID_LOCAL)


        Else
            MsgBox("ERROR GUARDANDO FACTURA A PARTIR DEL TICKET")
        End If


        INT_ACCION = 1


    End Sub

    Private Function GUARDAR_FACTURA() As Boolean
        ' Copies the ticket with INSERT…SELECT. The new header gets a fresh invoice number, TIPO
        ' 1, DEUDA 0 and ID_TICKET set to the ticket, and totals and lines are copied under
        ' LID_NUEVO_TICKET. The ticket itself is left unchanged.
        Dim STR_SQL As String = ""

        'Calcular el ID de la factura nueva
        Dim LID_NUEVO_TICKET As Long = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")
        Dim STR_NUMERO_FACTURA As String = OBTENER_ID("(SELECT * FROM CS_FACTURAS_FACTURA WHERE ELIMINADO = 0) AS A", "NUMERO").ToString.PadLeft(8, "0")

        '-----------------------------------------------------------------------------------------------------
        ' FACTURA CABECERAS
        '-----------------------------------------------------------------------------------------------------
        STR_SQL = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, OBSERVACIONES, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ID_TICKET, ELIMINADO)"
        STR_SQL = STR_SQL & " SELECT ID_USUARIO, " & SQL_FORMATO(STR_NUMERO_FACTURA, 6, 2) & ", FECHA, OBSERVACIONES, HORA, CLIENTE, 1, FPAGO, 0, " & LID_LOCAL & " ,0 "
        STR_SQL = STR_SQL & " FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_LOCAL

        If Not SQL_QUERY(STR_SQL) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        '-----------------------------------------------------------------------------------------------------
        ' FACTURA TOTALES
        '-----------------------------------------------------------------------------------------------------
        STR_SQL = "INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        STR_SQL = STR_SQL & " SELECT ID_USUARIO, " & LID_NUEVO_TICKET & ", SUMA, DTO, BASE_IMP, IVA, TOTAL FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & LID_LOCAL

        If Not SQL_QUERY(STR_SQL) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        '-----------------------------------------------------------------------------------------------------
        ' FACTURA LINEAS
        '-----------------------------------------------------------------------------------------------------

        STR_SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
        ' Lines are copied with their ELIMINADO value, so soft-deleted ticket lines arrive still
        ' marked deleted and CARGAR_LINEAS does not show them.
        STR_SQL = STR_SQL & " SELECT ID_USUARIO, " & LID_NUEVO_TICKET & ", ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO FROM TBL_FACTURAS_LINEAS WHERE ID_FACTURA = " & LID_LOCAL

        If Not SQL_QUERY(STR_SQL) Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True

    End Function


    Private Sub TXT_AD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_AD.KeyPress
        ' Same rules as the grid's price cells, except that "%" is also accepted, so the global
        ' discount can be typed as a percentage such as "10%".
        If e.KeyChar = "." Then e.KeyChar = ","
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) And Not e.KeyChar = "," And Not e.KeyChar = "%" And Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Cancel) Then e.KeyChar = ""
        If e.KeyChar = "," Then 'Meter la coma
            If DirectCast(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
            If InStr(DirectCast(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
        End If

    End Sub

    Private Sub CMD_AD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AD.Click

        ' Applies a global discount by writing percentages into the discount column (7) and
        ' recomputing the totals. Existing line discounts are overwritten, not added to.
        Dim DBL_IMPORTE As Double = 0
        Dim DBL_DESCUENTO As Double = 0
        Dim DBL_NETO As Double = 0
        Dim BLN_ES_TOTAL As Boolean = False 'true, es el total, false, es la linea

        ' A "%" entry is applied as that percentage to every line, and values above 100 are
        ' rejected. For example, "15%" sets each line's discount to 15.
        If TXT_AD.Text.Contains("%") Then
            TXT_AD.Text = TXT_AD.Text.Replace("%", "").Trim
            If DBL_FILTRO(TXT_AD.Text) > 100 Then
                MsgBox("EL DESCUENTO NO PUEDE VALER MAS DEL 100%", MsgBoxStyle.Exclamation, "ERROR")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If

            'EN ESTE CASO APLICA SOBRE TODAS LAS LINEAS
            For I = 0 To GRID_LINEAS.Rows.Count - 2

                GRID_LINEAS.Rows.Item(I).Cells(7).Value = STR_FORMATO(TXT_AD.Text, 4, 2)

            Next

            CALCULAR_TOTALES()
            TXT_AD.Text = ""

        Else

            ' An amount entry is turned into a percentage of either all lines or the current line.
            If DBL_FILTRO(TXT_AD.Text) = 0 Then
                MsgBox("EL IMPORTE DE DESCUENTO GLOBAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If

            DBL_DESCUENTO = DBL_FILTRO(TXT_AD.Text)
            Dim STR_MENSAJE = "¿Desea aplicar el descuento en la linea seleccionada o en el total?"
            ' The Yes/No buttons are relabelled, so Yes means apply to the total and No means
            ' apply to the current line.
            CustomMessageBox.PatchMsgBox(New String() {"Aplicar Total", "Aplicar Linea"})
            Select Case MsgBox(STR_MENSAJE, MsgBoxStyle.YesNo, "Descuento")
                Case MsgBoxResult.Yes
                    BLN_ES_TOTAL = True
                Case MsgBoxResult.No
                    BLN_ES_TOTAL = False
            End Select

            If BLN_ES_TOTAL Then
                If DBL_FILTRO(TXT_TOTAL.Text) = 0 Then
                    MsgBox("LA SUMA DEL TOTAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                    TXT_TOTAL.Focus()
                    TXT_AD.Text = ""
                    Exit Sub
                End If

                DBL_IMPORTE = 0

                ' The base for a total discount is the gross sum of quantity × price over the real
                ' lines; existing discounts are ignored.
                For J As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                    DBL_IMPORTE = DBL_IMPORTE + LNG_FILTRO(GRID_LINEAS.Rows.Item(J).Cells.Item(4).Value) * DBL_FILTRO(GRID_LINEAS.Rows.Item(J).Cells.Item(5).Value)

                Next

            Else
                DBL_IMPORTE = LNG_FILTRO(GRID_LINEAS.CurrentRow.Cells.Item(4).Value) * DBL_FILTRO(GRID_LINEAS.CurrentRow.Cells.Item(5).Value)
                If DBL_DESCUENTO > DBL_IMPORTE Then
                    MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DE LA LINEA", MsgBoxStyle.Exclamation, "ERROR")
                    TXT_AD.Focus()
                    TXT_AD.Text = ""
                    Exit Sub
                End If
            End If

            ' For the line choice this repeats the check above. For the total choice it is the
            ' first comparison against the gross sum.
            If DBL_DESCUENTO > DBL_IMPORTE Then
                MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DEL TICKET", MsgBoxStyle.Exclamation, "ERROR")
                TXT_AD.Focus()
                TXT_AD.Text = ""
            Else
                DBL_NETO = DBL_IMPORTE - DBL_DESCUENTO

                ' Example: a 20,00 discount over 80,00 of lines gives 20 / 80 × 100 = 25 % on each
                ' line, or on the selected line. CALCULAR_TOTALES then turns that back into 20,00
                ' off.
                Dim DBL_PORCENTAJE As Double = DBL_DESCUENTO / DBL_IMPORTE * 100
                If BLN_ES_TOTAL Then
                    For J As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                        GRID_LINEAS.Rows.Item(J).Cells(7).Value = STR_FORMATO(DBL_PORCENTAJE.ToString, 4, 3)
                    Next
                Else
                    GRID_LINEAS.CurrentRow.Cells(7).Value = STR_FORMATO(DBL_PORCENTAJE.ToString, 4, 3)
                End If

                CALCULAR_TOTALES()
                TXT_AD.Text = ""

            End If

        End If

    End Sub

    Private Sub CMD_COBROS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_COBROS.Click
        ' Opens the payments for this document in modify mode with 0 as the amount argument,
        ' unlike VALIDAR_CONTROLES, which passes the total.
        FRM_COBROS.Ficha(INT_ACCIONES.MODIFICAR, LID_LOCAL, 0)

    End Sub

    Private Sub ImprimirA4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirA4ToolStripMenuItem.Click
        ' Each print option validates and saves first, so the report reads the stored document by
        ' LID_LOCAL, then sets the action to 1. A failed validation or save prints nothing.
        If VALIDAR_CONTROLES() = False Then
            Exit Sub
        End If

        If GUARDAR() Then
            FRM_REPORTS.Ficha("FACTURA VENTA A4.RPT", "{CS_REPORT_FACTURAS_RESUMEN.ID} = " & LID_LOCAL)
            INT_ACCION = 1
        End If


    End Sub

    Private Sub ImprimirTicketToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirTicketToolStripMenuItem.Click

        If VALIDAR_CONTROLES() = False Then
            Exit Sub
        End If
        If GUARDAR() Then

            ' The ticket layout depends on STR_LINEAS being below 30.
            If STR_LINEAS < 30 Then
                IMPRIMIR_TICKET("FACTURA VENTA 27", LID_LOCAL)
            Else
                IMPRIMIR_TICKET("FACTURA VENTA", LID_LOCAL)
            End If
            INT_ACCION = 1

        End If

    End Sub

    Private Sub ImprimirFacturaAmpliadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirFacturaAmpliadaToolStripMenuItem.Click
        If VALIDAR_CONTROLES() = False Then
            Exit Sub
        End If

        If GUARDAR() Then
            ' This layout filters on a different report view. The menu item is visible only when
            ' LID_ACTIVIDAD is 3, as set in Load.
            FRM_REPORTS.Ficha("FACTURA VENTA A4 2.RPT", "{CS_REPORT_FACTURAS_RESUMEN_OPTICA.ID} = " & LID_LOCAL)
            INT_ACCION = 1
        End If

    End Sub
    Private Sub TicketRegaloToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TicketRegaloToolStripMenuItem.Click
        If VALIDAR_CONTROLES() = False Then
            Exit Sub
        End If

        If GUARDAR() Then
            ' Same validate-then-save order as the other print options, with the gift ticket
            ' layout.
            IMPRIMIR_TICKET("TICKET REGALO", LID_LOCAL)
            INT_ACCION = 1
        End If

    End Sub

    Private Sub ImprimirAbonoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirAbonoToolStripMenuItem.Click
        If VALIDAR_CONTROLES() = False Then
            Exit Sub
        End If

        If GUARDAR() Then
            ' Same validate-then-save order, with the voucher layout for this document.
            IMPRIMIR_TICKET("VALE DE COMPRA", LID_LOCAL)
            INT_ACCION = 1
        End If

    End Sub

    Private Sub CMB_CLIENTE_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CMB_CLIENTE.MouseClick
        ' Detects a double click by hand. The static timestamp starts at a 1900 sentinel, the
        ' first click only records the time, and a later click within 500 ms of the previous one
        ' opens the selected client for editing.
        Static DTE_DOBLE_CICK As Date = "01/01/1900"
        If DTE_DOBLE_CICK.Date = "01/01/1900" Then
            DTE_DOBLE_CICK = Date.Now
            Exit Sub
        End If

        If (Date.Now.AddMilliseconds(-500) < DTE_DOBLE_CICK) Then
            Dim LID_CLIENTE As Long = CLng(COMBO_FORMATO(CMB_CLIENTE))
            ' Ids of 1 or less are not opened. After editing, the combo is refilled and the same
            ' client reselected, falling back to the default client if it no longer appears.
            If LID_CLIENTE > 1 Then
                Dim FRM As New FRM_CLIENTES_DETALLE
                FRM.Ficha(INT_ACCIONES.MODIFICAR, LID_CLIENTE)
                LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCION, True)
                CMB_CLIENTE.SelectedValue = LID_CLIENTE
                If CMB_CLIENTE.Text = "" Then CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE

            End If

        End If
        ' Every click, whether it opened the client or not, becomes the reference time for the
        ' next one.
        DTE_DOBLE_CICK = Date.Now

    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_SQL As String = ""

        Select Case INT_ACCION
            Case INT_ACCIONES.AÑADIR
                ' A document still being added was never saved, so deleting it just closes the
                ' form.
                If MsgBox("SE VA A ELIMINAR EL TICKET. ¿ESTA SEGURO DE CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Me.Dispose()

            Case INT_ACCIONES.MODIFICAR
                Dim STR_MENSAJE As String
                STR_MENSAJE = "SE VA A ELIMINAR EL TIKET/FACTURA. ¿QUE DESEA HACER?"
                ' The three buttons are relabelled: Abort is Devoluciones, Retry is Eliminar, and
                ' Ignore, the default, is Cancelar, which does nothing.
                CustomMessageBox.PatchMsgBox(New String() {"Devoluciones", "Eliminar", "Cancelar"})
                Select Case MsgBox(STR_MENSAJE, MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.DefaultButton3, "ELIMINAR TICKET")

                    Case MsgBoxResult.Abort
                        ' This local LID_TIPO hides the form field and is passed to
                        ' FRM_FACTURAS_ABONO: 0 when money goes back to the client, -1 when it
                        ' does not.
                        Dim LID_TIPO As Long = 0

                        If MsgBox("¿Va a devolverle el dinero al cliente?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then LID_TIPO = -1

                        If VALIDAR_CONTROLES() = False Then
                            Exit Sub
                        End If

                        If GUARDAR() Then
                            FRM_FACTURAS_ABONO.Ficha(LID_TIPO, LID_LOCAL)
                            ' A positive ID_TICKET is the refund document. The form loads it as
                            ' the current document and rewrites its stored totals from the boxes,
                            ' which CARGAR_TOTALES has just recomputed from the loaded lines.
                            If FRM_FACTURAS_ABONO.ID_TICKET > 0 Then
                                LID_LOCAL = FRM_FACTURAS_ABONO.ID_TICKET
                                INT_ACCION = 1

                                CARGAR_LINEAS(LID_LOCAL)
                                CARGAR_TOTALES(LID_LOCAL)

                                CARGAR(LID_LOCAL)

                                STR_SQL = "UPDATE TBL_FACTURAS_TOTALES SET"
                                STR_SQL = STR_SQL & " SUMA = " & SQL_FORMATO(TXT_SUMA.Text, 2, 2) & ","
                                STR_SQL = STR_SQL & " DTO = " & SQL_FORMATO(TXT_DTO.Text, 2, 2) & ","
                                STR_SQL = STR_SQL & " BASE_IMP = " & SQL_FORMATO(TXT_BASE_IMP.Text, 2, 2) & ","
                                STR_SQL = STR_SQL & " IVA = " & SQL_FORMATO(TXT_IVA.Text, 2, 2) & ","
                                STR_SQL = STR_SQL & " TOTAL = " & SQL_FORMATO(TXT_TOTAL.Text, 2, 2)
                                STR_SQL = STR_SQL & " WHERE ID_FACTURA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

                                If Not SQL_QUERY(STR_SQL) Then
                                    MsgBox("Error guardando totales")
                                    Exit Sub

                                End If

                            End If
                        End If

                    Case MsgBoxResult.Retry

                        ' Deletion is soft: only the header gets ELIMINADO = 1. Its lines, totals
                        ' and points rows are not touched here.
                        STR_SQL = "UPDATE TBL_FACTURAS_CABECERAS SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                        If Not SQL_QUERY(STR_SQL) Then
                            MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                        Me.Dispose()

                End Select
        End Select

    End Sub

    Private Sub CMB_CLIENTE_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMB_CLIENTE.SelectedValueChanged
        ' Warns when the chosen client has open debts, meaning live, uncompleted TBL_DEUDAS rows
        ' for the user, with the default client excluded. The message appears only when the
        ' pending sum is positive; for example, 2 debts totalling 35,50 are reported in one
        ' message.
        If Not BLN_CARGAR_COMBOS Then Exit Sub

        Dim STR_SQL As String = "SELECT COUNT(ID) FROM TBL_DEUDAS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_CLIENTE " & "<> " & LID_PRIMER_CLIENTE
        STR_SQL = STR_SQL & " AND ELIMINADO = 0 AND COMPLETADO = 0 AND ID_USUARIO = " & LID_LOGIN
        If LNG_SCALAR(STR_SQL) > 0 Then
            Dim LID_DEUDAS As Long = LNG_SCALAR(STR_SQL)
            STR_SQL = "SELECT SUM(PENDIENTE) FROM TBL_DEUDAS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE)
            STR_SQL = STR_SQL & " AND ELIMINADO = 0 AND COMPLETADO = 0 AND ID_USUARIO = " & LID_LOGIN
            Dim STR_IMPORTE As String = STR_SCALAR(STR_SQL)
            If DBL_FILTRO(STR_IMPORTE) > 0 Then
                MsgBox("EL CLIENTE SELECCIONADO TIENE " & LID_DEUDAS & " DEUDA(S) POR UN IMPORTE DE " & STR_FORMATO(STR_IMPORTE, 3, 2))
            End If
        End If


    End Sub

End Class
