''' <summary>
''' Edits a single budget (presupuesto) made of a header, a grid of lines and computed totals, all
''' read and written through SQL strings scoped to the logged-in user. Callers open it with Ficha,
''' which loads a stored record (mode 1) or prepares a new one (mode 2) and then shows the form
''' modally, so the Load security checks run after the data is in place. Grid edits and the
''' global-discount button all end in CALCULAR_TOTALES, which rewrites the total boxes that GUARDAR
''' stores. Saving, printing and converting to a ticket or an encargo each run VALIDAR_CONTROLES and
''' GUARDAR first, then work from the stored rows keyed by LID_LOCAL.
''' </summary>
Public Class FRM_PRESUPUESTOS_DETALLE

    ''' <summary>
    ''' INT_ACCION is 1 when editing a stored budget and 2 when creating one; Ficha sets it, and
    ''' GUARDAR switches it to 1 after a successful save, so a second save from the same form
    ''' updates instead of inserting again.
    ''' </summary>
    Private INT_ACCION As Integer           'SI ES NUEVA LA FICHA O NO
    ''' <summary>
    ''' Every query here is keyed on this header ID. CARGAR, CARGAR_LINEAS and CARGAR_TOTALES fall
    ''' back to it when passed 0, and in add mode GUARDAR assigns it from OBTENER_ID before any
    ''' totals or lines are written.
    ''' </summary>
    Private LID_LOCAL As Long = 0           'ID LOCAL DEL ARCHIVO 
    'METODOS
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing ends the ShowDialog call made at the end of Ficha, so control returns to
        ' whoever opened the form.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Load runs when Ficha reaches ShowDialog, which is after the record has been loaded, so the
    ''' buttons disabled here override any that CARGAR enabled.
    ''' </summary>
    Private Sub FRM_PRESUPUESTOS_DETALLE_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'ARCHIVOS DE INICIACION DE LA PANTALLA
        '*************************************

        'ASIGNACION DE COLORES
        ASIGNAR_COLOR_FORM(Me)
        'SEGURIDAD
        If BLN_SEG(INT_BLNSEG.PRESUPUESTOS) = False Then
            ' Without access, the form is disposed before it is shown. Exit Sub keeps the
            ' remaining permission checks from touching a disposed form.
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' Read-only users can still see the budget but lose every button that writes, prints or
        ' creates records.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
            CMD_CLIENTE_NUEVO.Enabled = False
            CMD_CLIENTE_DEPASO.Enabled = False
            CMD_CREAR_TICKET.Enabled = False
            CMD_CREAR_ENCARGO.Enabled = False
        End If
        ' The ELIMINARADMIN flag removes only deletion, independently of the read-only flag above.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = True Then
            CMD_ELIMINAR.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Public entry point: sACCION 1 loads budget LID for editing, and sACCION 2 starts a blank one
    ''' in which a positive LID preselects that client. The call blocks in ShowDialog at the end
    ''' until the form is disposed.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)

        'DECLARACION DE VARIABLES
        INT_ACCION = sACCION

        Select Case sACCION

            '1.-MODIFICAR UNA FICHA EXISTENTE
            '--------------------------------
            Case 1
                ' A ticket or encargo can only be made from a budget that is already stored, so
                ' these are enabled only in the edit path.
                CMD_CREAR_TICKET.Enabled = True
                CMD_CREAR_ENCARGO.Enabled = True
                ' The loading order matters. CARGAR_LINEAS disables the action buttons and fills
                ' the IVA and employee lists. CARGAR then re-enables the buttons only if the
                ' header loads. CARGAR_TOTALES needs the grid filled because it ends by
                ' recalculating from it.
                LID_LOCAL = LID
                'CARGAR LAS LINEAS
                CARGAR_LINEAS(LID_LOCAL)
                'CARGAR LA CABECERA
                CARGAR(LID_LOCAL)

                'CARGAR TOTALES 
                CARGAR_TOTALES()

                '2.-AÑADIR UNA NUEVA FICHA
                '--------------------------------
            Case 2

                'CARGAR COMBOS
                CARGAR_COMBOS()
                'limpiar variables
                LIMPIAR()
                ' The next number comes from OBTENER_ID over the budget summary view and is
                ' left-padded to eight digits, so 42 becomes "00000042". The box is locked, and
                ' VALIDAR_CONTROLES replaces the number again if another budget takes it first.
                TXT_NUMERO.Text = OBTENER_ID("CS_REPORT_PRESUPUESTOS_RESUMEN", "NUMERO").ToString.PadLeft(8, "0")
                TXT_NUMERO.Enabled = False
                ' A new budget has nothing stored yet that could be turned into a ticket or
                ' encargo.
                CMD_CREAR_TICKET.Enabled = False
                CMD_CREAR_ENCARGO.Enabled = False
                'posibilidad de que llame desde mantenimiento de clientes
                If LID > 0 Then
                    ' Ficha(2, id) called from the client screens starts the budget with that
                    ' client instead of the LID_PRIMER_CLIENTE chosen by CARGAR_COMBOS.
                    CMB_CLIENTE.SelectedValue = LID
                End If
                'enfoco al control de la fecha
                DTP_FECHA.Focus()

        End Select

        'PRESENTACION
        ShowDialog()

    End Sub

    ''' <summary>
    ''' Resets the header for a new budget: today's date, the current time and an expiry 15 days
    ''' later (created on the 10th, it expires on the 25th). It also empties the grid, hides the
    ''' ticket label and blanks the totals.
    ''' </summary>
    Private Sub LIMPIAR()
        TXT_NUMERO.Text = ""
        DTP_FECHA.Value = Today()
        DTP_HORA.Value = Now
        DTP_FECHA_VTO.Value = DateAdd(DateInterval.Day, 15, Today)
        GRID_LINEAS.Rows.Clear()
        LBL_TICKET.Visible = False
        LIMPIAR_TOTALES()
    End Sub
    ''' <summary>
    ''' Totals are blanked rather than set to zero; CALCULAR_TOTALES also calls this when the grid
    ''' holds no real lines.
    ''' </summary>
    Private Sub LIMPIAR_TOTALES()
        TXT_SUMA.Text = ""
        TXT_DTO.Text = ""
        TXT_BASE_IMP.Text = ""
        TXT_IVA.Text = ""
        TXT_TOTAL.Text = ""
    End Sub
    ''' <summary>
    ''' Fills the lists a new budget needs: this user's non-deleted IVA descriptions ordered by
    ''' VALOR go into the grid's Iva column, then the client combo, then employee numbers 1 to
    ''' LID_NUMERO_EMPLEADOS as text.
    ''' </summary>
    Private Sub CARGAR_COMBOS()
        'DECLARACION DE VARIABLES
        Dim STR_SQL As String = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN

        STR_SQL = STR_SQL & " ORDER BY VALOR"

        ' Each query builds a Services web-service proxy pointed at STR_SERVIDOR and passes
        ' STR_TOKEN and STR_BD with the SQL; the same pattern repeats in every loader in this
        ' form.
        Dim O_TPVWS As New SoldaVioWs.Services
        O_TPVWS.Url = STR_SERVIDOR & "/Services.asmx"

        'COMBO IVA
        Dim dt As DataTable = O_TPVWS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
        Dim dr As DataTableReader = dt.CreateDataReader()

        While dr.Read()
            ' Items are appended, not replaced, so the list keeps whatever it already held and
            ' adds these rows.
            Iva.Items.Add(dr("DESCRIPCION").ToString())
        End While

        dr.Close()

        O_TPVWS.Dispose()
        O_TPVWS = Nothing

        'COMBO CLIENTES
        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, False)
        ' Starts on LID_PRIMER_CLIENTE, the same value the walk-in button and the new-client
        ' fallback use.
        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE

        'COMBO EMPLEADO
        For CONT As Integer = 1 To LID_NUMERO_EMPLEADOS
            ' Employee choices are just the numbers as strings; with LID_NUMERO_EMPLEADOS = 3 the
            ' list is "1", "2", "3". CARGAR_LINEAS maps stored employees above that count to 1 so
            ' loaded cells stay inside this list.
            Empleado.Items.Add(CONT.ToString())
        Next CONT


    End Sub
    ''' <summary>
    ''' Loads the header fields of budget LID (or LID_LOCAL when 0) and, on success, re-enables the
    ''' buttons that CARGAR_LINEAS turned off. A failure to reload the client list is ignored. A
    ''' failure reading the header shows a message and leaves the buttons disabled.
    ''' </summary>
    Private Sub CARGAR(LID As Long)

        'DECLARACION DE VARIABLES
        Dim STR_SQL As String = ""

        If LID = 0 Then LID = LID_LOCAL

        'CARGAR COMBO DE CLIENTES
        Try
            LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.MODIFICAR, False)
        Catch ex As Exception

        End Try


        Try

            'CARGAMOS LOS DATOS DE LA CABECERA DE LA FICHA
            '--------------------------------------------
            STR_SQL = "SELECT * FROM TBL_PRESUPUESTOS_CABECERAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN

            Dim O_TPVWS As New SoldaVioWs.Services
            O_TPVWS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim dt As DataTable = O_TPVWS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim dr As DataTableReader = dt.CreateDataReader()

            ' If no header row matches, the loop does nothing and the controls keep their current
            ' values. Null FECHA, HORA and FECHA_VTO are skipped one by one, and the client ID is
            ' filtered to a number before being matched against the combo.
            While dr.Read()

                TXT_NUMERO.Text = STR_FORMATO(dr("NUMERO").ToString.Trim, 6, 2)
                If dr("FECHA") Is DBNull.Value = False Then DTP_FECHA.Text = STR_FORMATO(dr("FECHA").ToString, 1, 2)
                If dr("HORA") Is DBNull.Value = False Then DTP_HORA.Value = DateTime.Parse(STR_FORMATO(dr("HORA").ToString, 5, 2))
                If dr("FECHA_VTO") Is DBNull.Value = False Then DTP_FECHA_VTO.Text = STR_FORMATO(dr("FECHA_VTO").ToString, 1, 2)

                'CLIENTE
                CMB_CLIENTE.SelectedValue = DBL_FILTRO(dr("CLIENTE").ToString.Trim)

            End While


            dr.Close()
            O_TPVWS.Dispose()
            O_TPVWS = Nothing

        Catch ex As Exception
            MsgBox("ERROR CARGANDO EL PRESUPUESTO", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        'autorizaciones
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = False Then
            'eliminar
            If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = False Then CMD_ELIMINAR.Enabled = True

            ' These are re-enabled only when the user is not read-only, and delete additionally
            ' needs ELIMINARADMIN off, which mirrors the rules in the Load handler.
            CMD_GUARDAR.Enabled = True
            CMD_IMPRIMIR.Enabled = True
            CMD_CLIENTE_NUEVO.Enabled = True
            CMD_CLIENTE_DEPASO.Enabled = True
            CMD_CREAR_TICKET.Enabled = True
            CMD_CREAR_ENCARGO.Enabled = True

        End If
    End Sub
    ''' <summary>
    ''' Loads the lines of budget LID (or LID_LOCAL) after disabling the action buttons, so they
    ''' stay off unless CARGAR later succeeds. It first fills the IVA and employee lists, then
    ''' writes one grid row per non-deleted line. The column order is ID, id_referencia, Referencia,
    ''' Nombre, cantidad, Precio, Iva, dto, empleado, and every other method here indexes cells by
    ''' those positions.
    ''' </summary>
    Private Sub CARGAR_LINEAS(Optional ByVal LID As Long = 0)

        If LID = 0 Then LID = LID_LOCAL

        'DECLARACION DE VARIABLES
        'VARIABLES AUXILIARES
        Dim STR_SQL As String = ""

        'DESHABILITO TODOS LOS BOTONES
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = False Then

            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
            CMD_CLIENTE_NUEVO.Enabled = False
            CMD_CLIENTE_DEPASO.Enabled = False
            CMD_CREAR_TICKET.Enabled = False
            CMD_CREAR_ENCARGO.Enabled = False

        End If

        'CARGA DE COMBOS
        Try

            'COMBO IVA
            STR_SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN
            ' Unlike CARGAR_COMBOS, this IVA query does not exclude deleted types, so a line whose
            ' type was deleted can still show its description.
            STR_SQL = STR_SQL & " ORDER BY VALOR"

            Dim O_TPVWS As New SoldaVioWs.Services
            O_TPVWS.Url = STR_SERVIDOR & "/Services.asmx"

            'COMBO IVA
            Dim dt As DataTable = O_TPVWS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim dr As DataTableReader = dt.CreateDataReader()

            While dr.Read()
                Iva.Items.Add(dr("DESCRIPCION").ToString)
            End While

            dr.Close()

            O_TPVWS.Dispose()
            O_TPVWS = Nothing

            'COMBO EMPLEADO
            For CONT As Integer = 1 To LID_NUMERO_EMPLEADOS
                Empleado.Items.Add(CONT.ToString())
            Next CONT


        Catch ex As Exception

        End Try

        'CARGAMOS LAS LINEAS DE LA FICHA PARA A SU VEZ VERIFICAR QUE SON REFERENCIAS RESERVA
        Try
            'CARGAMOS LAS LINEAS DE LA FICHA
            '--------------------------------------------
            STR_SQL = "SELECT A.*, B.DESCRIPCION AS DESC_IVA "
            STR_SQL = STR_SQL & " FROM TBL_PRESUPUESTOS_LINEAS A "
            ' The LEFT JOIN keeps lines whose IVA ID has no match. DESC_IVA is then DBNull, and
            ' the Iva cell gets an empty string.
            STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
            STR_SQL = STR_SQL & " WHERE A.ELIMINADO = 0 AND A.ID_PRESUPUESTO = " & LID & " AND A.ID_USUARIO = " & LID_LOGIN


            Dim O_TPVWS As New SoldaVioWs.Services
            O_TPVWS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim dt As DataTable = O_TPVWS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim dr As DataTableReader = dt.CreateDataReader()

            'variables por linea
            Dim STR_COD_REFERENCIA As String
            Dim LID_EMPLEADO As Long

            GRID_LINEAS.Rows.Clear()
            While dr.Read()

                'REFERENCIA
                STR_COD_REFERENCIA = dr("COD_REFERENCIA").ToString

                ' Codes not found in LISTA_REFERENCIAS are blanked in the grid, while
                ' id_referencia still carries the stored ID.
                If LISTA_REFERENCIAS.Contains(STR_COD_REFERENCIA) = False Then STR_COD_REFERENCIA = ""

                'EMPLEADO
                LID_EMPLEADO = LNG_FILTRO(dr("EMPLEADO").ToString)
                ' Keeps the employee cell inside the 1..LID_NUMERO_EMPLEADOS list: with 3
                ' employees, a stored 5 shows as 1. A value that LNG_FILTRO turns into 0 is not
                ' changed by this check.
                If LID_EMPLEADO > LID_NUMERO_EMPLEADOS Then LID_EMPLEADO = 1

                GRID_LINEAS.Rows.Add(STR_FORMATO(dr("ID").ToString, 7, 2), STR_FORMATO(dr("ID_REFERENCIA").ToString, 7, 2), STR_FORMATO(STR_COD_REFERENCIA, 6, 2), STR_FORMATO(dr("DESCRIPCION").ToString, 6, 2), STR_FORMATO(dr("CANTIDAD").ToString, 6, 2), STR_FORMATO(dr("PRECIO").ToString, 3, 2), dr("DESC_IVA").ToString.Trim, STR_FORMATO(dr("DESCUENTO").ToString, 2, 3), STR_FORMATO(LID_EMPLEADO.ToString, 6, 2))

            End While

            dr.Close()
            O_TPVWS.Dispose()
            O_TPVWS = Nothing
            'refrescamos los datos 
            GRID_LINEAS.Refresh()
            ' EndEdit after the bulk add leaves the grid out of edit mode, so later reads see
            ' committed cell values.
            GRID_LINEAS.EndEdit()

        Catch ex As Exception
            MsgBox("ERROR CARGANDO LAS LINEAS DEL PRESUPUESTO", MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Shows the stored totals of budget LID, then looks for the newest non-deleted invoice created
    ''' from this budget. When one exists, the ticket label shows its number and keeps its ID in Tag
    ''' for LBL_TICKET_Click. Ticket creation is then disabled so the budget is not converted twice.
    ''' Any exception is swallowed silently.
    ''' </summary>
    Private Sub CARGAR_TOTALES(Optional ByVal LID As Long = 0)
        If LID = 0 Then LID = LID_LOCAL

        'DECLARACION DE VARIABLES
        Dim STR_SQL As String = "SELECT * FROM TBL_PRESUPUESTOS_TOTALES WHERE ID_PRESUPUESTO = " & LID & " AND ID_USUARIO = " & LID_LOGIN

        Try
            Dim O_TPVWS As New SoldaVioWs.Services
            O_TPVWS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim dt As DataTable = O_TPVWS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim dr As DataTableReader = dt.CreateDataReader()

            While dr.Read()

                TXT_SUMA.Text = STR_FORMATO(dr("SUMA").ToString, 3, 2)
                TXT_DTO.Text = STR_FORMATO(dr("DTO").ToString, 3, 2)
                TXT_BASE_IMP.Text = STR_FORMATO(dr("BASE_IMP").ToString, 3, 2)
                TXT_IVA.Text = STR_FORMATO(dr("IVA").ToString, 3, 2)
                TXT_TOTAL.Text = STR_FORMATO(dr("TOTAL").ToString, 3, 2)


            End While
            dr.Close()
            O_TPVWS.Dispose()
            O_TPVWS = Nothing

            'TICKET GENERADO A PARTIR DEL PRESUPUESTO
            STR_SQL = "SELECT MAX(ID) AS ID FROM TBL_FACTURAS_CABECERAS" & _
                      " WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID_PRESUPUESTO = " & LID_LOCAL

            ' The invoice search is keyed on LID_LOCAL, not on the LID argument.
            Dim LID_FACTURA As Long = LNG_SCALAR(STR_SQL, "", "")

            If LID_FACTURA > 0 Then
                Dim STR_NUMERO As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS" & _
                       " WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                LBL_TICKET.Visible = True
                LBL_TICKET.Tag = LID_FACTURA
                ' Invoice number "00000017" is shown as "TICKET: T00000017".
                LBL_TICKET.Text = "TICKET: T" & STR_NUMERO

                CMD_CREAR_TICKET.Enabled = False


            End If

            ' The stored figures are replaced at once by values recomputed from the grid, so the
            ' boxes match the loaded lines.
            CALCULAR_TOTALES()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The form closes only when validation and every write in GUARDAR succeed; otherwise it stays
    ''' open with the error shown.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                Me.Dispose()
            End If
        End If

    End Sub
    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click

        ' In add mode nothing has been written yet, so deleting just closes the form after
        ' confirmation.
        Select Case INT_ACCION
            'AÑADIR
            Case 2
                If MsgBox("SE VA A ELIMINAR EL PRESUPUESTO. ¿ESTA SEGURO DE CONTINUAR?", vbYesNo) = vbYes Then
                    Me.Dispose()
                End If

                'MODIFICAR
            Case 1

                ' Only Yes acts; No and Cancel both fall out of the Select with no change. The
                ' record ID is shown in the title.
                Select Case MsgBox("SE VA A ELIMINAR EL PRESUPUESTO. ¿ESTA SEGURO?", vbYesNoCancel, "REGISTRO: " & LID_LOCAL)

                    ' This is a soft delete of the header only (ELIMINADO = 1); the lines and
                    ' totals rows are left as they are.
                    Case vbYes
                        'TBL_PRESUPUESTOS_CABECERAS
                        '--------------------
                        Dim STR_SQL As String = "UPDATE TBL_PRESUPUESTOS_CABECERAS SET ELIMINADO = 1 " & _
                                                " WHERE ID = " & LID_LOCAL & _
                                                " AND ID_USUARIO = " & LID_LOGIN
                        'ACTUALIZO LA CABECERA DE LA FICHA (HAGO TRUE O FALSE PARA VER SI DA ERROR O NO Y PODER AVISAR AL USUARIO)
                        If SQL_QUERY(STR_SQL, "", "") = True Then
                            Me.Dispose()

                        Else
                            MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                        End If
                End Select

        End Select

    End Sub
    ''' <summary>
    ''' Writes the header, the totals row and the lines, returning False with a message at the first
    ''' failing statement. Each SQL_QUERY runs on its own, so earlier statements stay written. In
    ''' edit mode it updates existing lines by ID, inserts new ones and soft-deletes lines removed
    ''' from the grid. In add mode it inserts every line and then disposes the form itself. On
    ''' success INT_ACCION becomes 1.
    ''' </summary>
    Private Function GUARDAR() As Boolean

        'declaracion de variables
        Dim STR_SQL As String = ""

        'tbl_ficha_presupuesto
        '--------------------
        Select Case INT_ACCION

            'MODIFICAR
            Case 1

                STR_SQL = "UPDATE TBL_PRESUPUESTOS_CABECERAS SET"
                STR_SQL = STR_SQL & " NUMERO = " & SQL_FORMATO(TXT_NUMERO.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL = STR_SQL & " HORA = " & SQL_FORMATO(DTP_HORA.Text, 5, 2) & ","
                STR_SQL = STR_SQL & " FECHA_VTO = " & SQL_FORMATO(DTP_FECHA_VTO.Text, 1, 2) & ","
                STR_SQL = STR_SQL & " CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE)

                STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

                'ACTUALIZO LA CABECERA DE LA FICHA (HAGO TRUE O FALSE PARA VER SI DA ERROR O NO Y PODER AVISAR AL USUARIO)
                If SQL_QUERY(STR_SQL, "", "") = False Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                    Return False

                End If
                'POR AÑADIR
            Case 2

                ' LID_LOCAL is fixed from OBTENER_ID before the INSERT, which does not list the ID
                ' column; the totals and lines below are keyed on this value.
                LID_LOCAL = OBTENER_ID("TBL_PRESUPUESTOS_CABECERAS", "ID")

                STR_SQL = " INSERT INTO TBL_PRESUPUESTOS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, FECHA_VTO, CLIENTE, ELIMINADO)"
                STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_NUMERO.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_HORA.Text, 5, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(DTP_FECHA_VTO.Text, 1, 2) & ","
                STR_SQL = STR_SQL & COMBO_FORMATO(CMB_CLIENTE) & ",0)"

                'ACTUALIZO LA CABECERA DE LA FICHA (HAGO TRUE O FALSE PARA VER SI DA ERROR O NO Y PODER AVISAR AL USUARIO)
                If SQL_QUERY(STR_SQL, "", "") = False Then
                    MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                    Return False

                End If

        End Select


        'TABLA DE LOS TOTALES DEL PRESUPUESTO
        '-------------------------------

        'pregunto a ver si el total existe ya o no, para saber si hago una modificación o no, porque si ha borrado y meto una nueva, 
        'entraria a renglón seguido por la siguiente condición sin necesidad
        If LNG_SCALAR("SELECT COUNT(*) FROM TBL_PRESUPUESTOS_TOTALES WHERE ID_PRESUPUESTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then

            ' The count check picks UPDATE here when a totals row already exists for this budget
            ' and user, or INSERT below otherwise, so saving twice does not add a second totals
            ' row.
            STR_SQL = "UPDATE TBL_PRESUPUESTOS_TOTALES SET"
            STR_SQL = STR_SQL & " SUMA = " & SQL_FORMATO(TXT_SUMA.Text, 2, 2) & ","
            STR_SQL = STR_SQL & " DTO = " & SQL_FORMATO(TXT_DTO.Text, 2, 2) & ","
            STR_SQL = STR_SQL & " BASE_IMP = " & SQL_FORMATO(TXT_BASE_IMP.Text, 2, 2) & ","
            STR_SQL = STR_SQL & " IVA = " & SQL_FORMATO(TXT_IVA.Text, 2, 2) & ","
            STR_SQL = STR_SQL & " TOTAL = " & SQL_FORMATO(TXT_TOTAL.Text, 2, 2)

            STR_SQL = STR_SQL & " WHERE ID_PRESUPUESTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN


        Else

            ' This INSERT branch is taken for a budget with no totals row yet, as on its first
            ' save.
            STR_SQL = "INSERT INTO TBL_PRESUPUESTOS_TOTALES (ID_USUARIO, ID_PRESUPUESTO, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
            STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN
            STR_SQL = STR_SQL & "," & LID_LOCAL & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_SUMA.Text, 2, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_DTO.Text, 2, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_BASE_IMP.Text, 2, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_IVA.Text, 2, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ")"

        End If

        ' A failure here stops before any line is written, while the header is already stored.
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        'tbl_ficha_linea
        '----------------------
        Select Case INT_ACCION

            'AÑADIR
            Case 2
                'VARIABLES
                Dim LID_IVA As Long


                ' Rows 0 to Count - 2 are saved; the last grid row is the empty entry row and is
                ' left out. For each line, the IVA description shown in column 6 is turned back
                ' into a TBL_AUX_TIPO_IVA ID among this user's non-deleted types. After the loop
                ' the form disposes itself.
                For CONT As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                    'busco el valor
                    LID_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(6).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")

                    STR_SQL = " INSERT INTO TBL_PRESUPUESTOS_LINEAS (ID_USUARIO, ID_PRESUPUESTO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                    STR_SQL = STR_SQL & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                    STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(1).Value.ToString, 7, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(2).Value.ToString, 6, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(3).Value.ToString, 6, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(4).Value.ToString, 7, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(5).Value.ToString, 2, 2) & ","
                    STR_SQL = STR_SQL & LID_IVA & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(7).Value.ToString, 2, 3) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(8).Value.ToString, 7, 2) & ",0)"


                    'ACTUALIZO LA LINEA (HAGO TRUE O FALSE PARA VER SI DA ERROR O NO Y PODER AVISAR AL USUARIO)
                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                        Return False

                    End If

                Next CONT
                'SALIMOS DEL FORMULARIO 
                Me.Dispose()

            ' In edit mode, a row whose ID exists for this budget and user is updated, and any
            ' other row is inserted under a new ID from OBTENER_ID. Every row's ID is collected
            ' into STR_LINEAS for the cleanup that follows.
            Case 1
                'declaracion de variables
                Dim STR_LINEAS As String = ""
                Dim LID_ID_LINEA As Long

                For CONT As Integer = 0 To GRID_LINEAS.Rows.Count - 2

                    ' Cell 0 holds the stored line ID for loaded rows. Rows the user typed in have
                    ' no ID and convert to 0, which matches no line, so they go to the INSERT
                    ' branch.
                    LID_ID_LINEA = CType(GRID_LINEAS.Rows(CONT).Cells(0).Value, Long)

                    'busco el valor
                    Dim LID_IVA As Long = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(6).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")

                    If LNG_SCALAR("SELECT COUNT(*) FROM TBL_PRESUPUESTOS_LINEAS WHERE ID = " & LID_ID_LINEA & " AND ID_PRESUPUESTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "") > 0 Then

                        STR_SQL = " UPDATE TBL_PRESUPUESTOS_LINEAS SET"
                        STR_SQL = STR_SQL & " ID_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(1).Value.ToString, 7, 2) & ","
                        STR_SQL = STR_SQL & " COD_REFERENCIA = " & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(2).Value.ToString, 6, 2) & ","
                        STR_SQL = STR_SQL & " DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(3).Value.ToString, 6, 2) & ","
                        STR_SQL = STR_SQL & " CANTIDAD = " & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(4).Value.ToString, 7, 2) & ","
                        STR_SQL = STR_SQL & " PRECIO = " & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(5).Value.ToString, 2, 2) & ","
                        STR_SQL = STR_SQL & " IVA = " & LID_IVA & ","
                        STR_SQL = STR_SQL & " DESCUENTO = " & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(7).Value.ToString, 2, 3) & ","
                        STR_SQL = STR_SQL & " EMPLEADO = " & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(8).Value.ToString, 7, 2)

                        STR_SQL = STR_SQL & " WHERE ID = " & LID_ID_LINEA & " AND ID_USUARIO = " & LID_LOGIN

                    Else

                        ' This ID from OBTENER_ID is what gets added to STR_LINEAS for the row;
                        ' the INSERT itself does not name the ID column.
                        LID_ID_LINEA = OBTENER_ID("TBL_PRESUPUESTOS_LINEAS", "ID")

                        STR_SQL = " INSERT INTO TBL_PRESUPUESTOS_LINEAS (ID_USUARIO, ID_PRESUPUESTO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
                        STR_SQL = STR_SQL & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
                        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(1).Value.ToString, 7, 2) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(2).Value.ToString, 6, 2) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(3).Value.ToString, 6, 2) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(4).Value.ToString, 7, 2) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(5).Value.ToString, 2, 2) & ","
                        STR_SQL = STR_SQL & LID_IVA & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(7).Value.ToString, 2, 3) & ","
                        STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Rows(CONT).Cells(8).Value.ToString, 7, 2) & ",0)"


                    End If

                    'ACTUALIZO LA LINEA (HAGO TRUE O FALSE PARA VER SI DA ERROR O NO Y PODER AVISAR AL USUARIO)
                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                        Return False

                    End If

                    'HAGO CADENA DE ID DE LAS LINEAS QUE SE CONSERVAN
                    STR_LINEAS = STR_LINEAS & LID_ID_LINEA.ToString & ","

                Next CONT
                'FORMATEO LA CADENA PARA ELIMINAR EL ÚLTIMO CARÁCTER 
                If STR_LINEAS <> "" Then

                    ' Drops the trailing comma, so "5,7,12," becomes "5,7,12", and the UPDATE
                    ' below marks as deleted every line of this budget except IDs 5, 7 and 12.
                    ' When no row was saved the string stays empty, and no line is marked.
                    STR_LINEAS = STR_LINEAS.Substring(0, Len(STR_LINEAS) - 1)

                    STR_SQL = "UPDATE TBL_PRESUPUESTOS_LINEAS SET ELIMINADO = 1 WHERE ID_PRESUPUESTO = " & LID_LOCAL & " AND ID NOT IN (" & STR_LINEAS & ") AND ID_USUARIO = " & LID_LOGIN
                    'ACTUALIZO LA LINEA (HAGO TRUE O FALSE PARA VER SI DA ERROR O NO Y PODER AVISAR AL USUARIO)
                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                        Return False

                    End If
                End If

        End Select

        ' Later saves from this same form instance take the update path.
        INT_ACCION = 1
        Return True

    End Function
    ''' <summary>
    ''' The next client ID is read before the client form opens, so a client created there is the
    ''' one selected afterwards. If none was created, selecting a missing value leaves the combo
    ''' text empty, and the code falls back to LID_PRIMER_CLIENTE.
    ''' </summary>
    Private Sub CMD_CLIENTE_NUEVO_Click(sender As System.Object, e As System.EventArgs) Handles CMD_CLIENTE_NUEVO.Click
        Dim LID_CLIENTE As Long = OBTENER_ID("TBL_CLIENTES", "ID")
        FRM_CLIENTES_DETALLE.Ficha(2, 0)
        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCION, True)
        'selecciono
        CMB_CLIENTE.SelectedValue = LID_CLIENTE
        If CMB_CLIENTE.Text = "" Then CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
    End Sub

    ''' <summary>
    ''' Recomputes the five total boxes from the grid. For each row, importe = quantity × price, the
    ''' line discount is importe × dto / 100, and the base takes IVA out of the discounted amount by
    ''' × 100 / (rate + 100). The IVA total is what remains after subtracting discount and base.
    ''' Example: 2 × 12.10 = 24.20, and a 10% discount of 2.42 leaves 21.78. With the Iva cell read
    ''' as 21, the base is 21.78 × 100 / 121 = 18.00, IVA is 24.20 − 2.42 − 18.00 = 3.78, and the
    ''' total is 21.78.
    ''' </summary>
    Private Sub CALCULAR_TOTALES()
        'variables auxiliares
        Dim DBL_TOTAL As Double = 0
        Dim DBL_IMPORTE As Double = 0
        Dim DBL_BASE_IMP As Double = 0
        Dim DBL_PRECIO_SIN_IVA As Double = 0
        Dim DBL_DTO As Double = 0
        Dim DBL_DTO_LINEA As Double = 0
        Dim DBL_IVA As Double = 0
        Dim DBL_PRECIO_FINAL As Double = 0

        'control de lineas
        If GRID_LINEAS.RowCount < 2 Then
            ' Fewer than two rows means only the empty entry row is there, so the totals are
            ' blanked instead of shown as zero.
            LIMPIAR_TOTALES()
            Exit Sub
        End If

        'totalizamos
        For CONT As Integer = 0 To GRID_LINEAS.Rows.Count - 1
            ' This loop runs over every row including the last, unlike the save loops that stop at
            ' Count - 2. Quantity is converted to Long and price to Double. Because the base below
            ' is obtained by taking IVA out of the line amount, prices are treated as already
            ' including IVA.
            DBL_IMPORTE = CType(GRID_LINEAS.Rows(CONT).Cells(4).Value, Long) * CType(GRID_LINEAS.Rows(CONT).Cells(5).Value, Double)

            'sumatorio
            DBL_TOTAL += DBL_IMPORTE

            'calculamos el dto de la linea
            DBL_DTO_LINEA = DBL_IMPORTE * DBL_FILTRO(GRID_LINEAS.Rows(CONT).Cells(7).Value) / 100
            DBL_DTO += DBL_DTO_LINEA

            'quitamos la cuota de iva al precio con descuento para saber la base de la linea
            DBL_PRECIO_SIN_IVA = (DBL_IMPORTE - DBL_DTO_LINEA) * 100 / (DBL_FILTRO(GRID_LINEAS.Rows(CONT).Cells(6).Value) + 100)
            'base imp
            DBL_BASE_IMP += DBL_PRECIO_SIN_IVA

        Next CONT
        'ya tenemos los totales de línea
        DBL_IVA = DBL_TOTAL - DBL_DTO - DBL_BASE_IMP
        ' The final total is the sum minus discounts. IVA is not added on top, because it is only
        ' split out of the prices as the difference above.
        DBL_PRECIO_FINAL = DBL_TOTAL - DBL_DTO

        'VOLCADO EN LAS CAJAS DE TEXTO
        TXT_SUMA.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2)
        TXT_DTO.Text = STR_FORMATO(DBL_DTO.ToString, 3, 2)
        TXT_BASE_IMP.Text = STR_FORMATO(DBL_BASE_IMP.ToString, 3, 2)
        TXT_IVA.Text = STR_FORMATO(DBL_IVA.ToString, 3, 2)
        TXT_TOTAL.Text = STR_FORMATO(DBL_PRECIO_FINAL.ToString, 3, 2)

    End Sub
    'controles del grid y textbox de cabecera**************************************************************
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit

        'DECLARACION VARIABLES
        Dim STR_SQL As String = ""

        ' Dispatches on the current cell's column rather than on e, which lets RowValidated reuse
        ' this handler with its own event args. Column 2 is the reference code, 4 quantity, 5
        ' price and 7 discount.
        Select Case GRID_LINEAS.CurrentCell.ColumnIndex

            Case 2

                Dim STR_COD_REFERENCIA As String

                ' Column "Referencia" (index 2) holds the typed code; an untouched cell is
                ' Nothing, and no lookup is made.
                STR_COD_REFERENCIA = GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value

                If STR_COD_REFERENCIA Is Nothing Then Exit Sub

                'PRIMERO VERIFICAMOS SI EXISTEN O NO EN LA TABLA DE REFERENCIAS ANTES DE METERLA EN LA FICHA DE PRESUPUESTO 
                STR_SQL = "SELECT ID"
                STR_SQL = STR_SQL & " FROM TBL_REFERENCIAS"
                STR_SQL = STR_SQL & " WHERE ELIMINADO = 0"
                ' The code is matched case-insensitively by upper-casing both the column and the
                ' formatted literal.
                STR_SQL = STR_SQL & " AND UPPER(CODIGO) = " & SQL_FORMATO(STR_COD_REFERENCIA, 6, 2).ToString.ToUpper

                'diferenciamos si propaga o no (solo la apertura o si propaga las referencias reserva)
                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    ' This sets the reference scope. With a group (LID_GRUPO > 0) and
                    ' BLN_REFERENCIAS on, references are searched across the group; otherwise only
                    ' among this user's. The same rule is repeated for every TBL_REFERENCIAS query
                    ' below and in VALIDAR_KEYDOWN.
                    STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                End If

                Dim LID_REFERENCIA As Long = LNG_SCALAR(STR_SQL, "", "")

                ' Unknown or deleted codes are erased from the cell, and the line keeps its other
                ' values.
                If LID_REFERENCIA = 0 Then
                    GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
                    Exit Sub
                End If

                'carga de valores obligatorios (iva y precio)
                STR_SQL = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                'diferenciamos si propaga o no (solo la apertura o si propaga las referencias reserva)
                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                End If

                Dim LID_IVA As Long = LNG_SCALAR(STR_SQL, "", "")
                ' The IVA is resolved in three steps: the reference's IVA ID, then that type's
                ' VALOR, then this user's non-deleted type with the same VALOR. The Iva column
                ' shows that last type's description. This lets a group reference whose IVA type
                ' belongs to another user still map to one of the current user's types.
                Dim DBL_VALOR_IVA As Double = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA)
                'buscamos el registro 
                Dim STR_IVA As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND VALOR = " & DBL_VALOR_IVA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                'valores obligatorios
                GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_REFERENCIA
                'nombre de factura
                If GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                    ' The reference description is copied only when the Nombre cell is empty, so a
                    ' description the user typed is kept.
                    STR_SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                    'diferenciamos si propaga o no (solo la apertura o si propaga las referencias reserva)
                    If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                        STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                    End If

                    GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")
                End If

                'precio
                If DBL_FILTRO(GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value) = 0 Then
                    ' The price is copied from PVP only when the current price filters to 0, so a
                    ' manually entered price survives a change of code.
                    STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA

                    'diferenciamos si propaga o no (solo la apertura o si propaga las referencias reserva)
                    If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                        STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                    End If

                    GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR(STR_SQL, "", ""), 3, 2)
                End If

                GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA

                'calculamos totales
                CALCULAR_TOTALES()

            Case 4

                ' Empty, "0" and "00" quantities become 1. Other values, including the negatives
                ' VALIDAR_KEYPRESS allows, are kept.
                If GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "" Or GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0" Or GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00" Then
                    GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
                End If


                'calculamos totales
                CALCULAR_TOTALES()

            Case 5
                'control de precio
                If GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                    ' An emptied price becomes zero with the currency symbol; any other value is
                    ' reformatted through STR_FORMATO.
                    GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
                Else
                    GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value, 3, 2)
                End If

                'calculamos totales
                CALCULAR_TOTALES()

            Case 7
                'control de descuento
                If GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                    ' An emptied discount becomes "0", the same default RowsAdded puts in new
                    ' rows.
                    GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
                Else
                    GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value, 2, 3)
                End If

                'calculamos totales
                CALCULAR_TOTALES()

        End Select

    End Sub
    Private Sub GRID_LINEAS_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GRID_LINEAS.DataError
        ' Suppresses the grid's default error dialog for values a cell cannot format or parse,
        ' such as a combo value missing from its item list.
        e.ThrowException = False
    End Sub
    ''' <summary>
    ''' The grid reuses editing controls between cells, so each handler is removed before it is
    ''' added, which keeps a single subscription however many times a cell is edited. Only the
    ''' reference column gets autocomplete from LISTA_REFERENCIAS. Other columns have it cleared
    ''' because the same TextBox may earlier have served column 2.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing

        'control de validaciones de cantidad, precio y dto, solo podran escribir numeros
        If TypeOf e.Control Is TextBox Then

            Dim TXT_TEXTO As TextBox = CType(e.Control, TextBox)

            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                TXT_TEXTO.AutoCompleteCustomSource = LISTA_REFERENCIAS
                TXT_TEXTO.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                TXT_TEXTO.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else
                TXT_TEXTO.AutoCompleteCustomSource = Nothing
                TXT_TEXTO.AutoCompleteMode = AutoCompleteMode.None
                TXT_TEXTO.AutoCompleteSource = AutoCompleteSource.None
            End If

            RemoveHandler TXT_TEXTO.KeyPress, New KeyPressEventHandler(AddressOf VALIDAR_KEYPRESS)
            AddHandler TXT_TEXTO.KeyPress, New KeyPressEventHandler(AddressOf VALIDAR_KEYPRESS)
            RemoveHandler TXT_TEXTO.KeyDown, New KeyEventHandler(AddressOf VALIDAR_KEYDOWN)
            AddHandler TXT_TEXTO.KeyDown, New KeyEventHandler(AddressOf VALIDAR_KEYDOWN)

        End If

        ' Combo cells get VALIDAR_SelectedValueChanged, which writes the chosen value into the
        ' cell at once instead of waiting for the cell to lose focus.
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            Dim TXT_CMB As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)

            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                TXT_CMB.DropDownStyle = ComboBoxStyle.DropDown
                TXT_CMB.AutoCompleteMode = AutoCompleteMode.Suggest
            End If

            RemoveHandler TXT_CMB.SelectedIndexChanged, New EventHandler(AddressOf VALIDAR_SelectedValueChanged)
            AddHandler TXT_CMB.SelectedIndexChanged, New EventHandler(AddressOf VALIDAR_SelectedValueChanged)

        End If

    End Sub

    ''' <summary>
    ''' For the Iva column (6), copies the chosen description into the cell, commits the edit and
    ''' recalculates, so the totals follow the new rate immediately.
    ''' </summary>
    Private Sub VALIDAR_SelectedValueChanged(sender As Object, e As EventArgs)
        'variables
        Dim cb As ComboBox = CType(sender, ComboBox)

        'validacion de iva
        If GRID_LINEAS.CurrentCell.ColumnIndex = 6 Then
            GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = cb.Items(cb.SelectedIndex).ToString
            GRID_LINEAS.EndEdit()

            ' After this the handler detaches itself from the combo in any column. Only the first
            ' selection change in an edit session is handled until EditingControlShowing attaches
            ' it again.
            CALCULAR_TOTALES()

        End If
        'OJO IMPORTANTE
        RemoveHandler cb.SelectedIndexChanged, New EventHandler(AddressOf VALIDAR_SelectedValueChanged)
    End Sub
    ''' <summary>
    ''' F2 in the description column (3) opens a reference search on the text typed there, and a
    ''' chosen reference fills the whole line. Other keys and columns are ignored.
    ''' </summary>
    Private Sub VALIDAR_KEYDOWN(sender As Object, e As KeyEventArgs)

        'declaracion de variables
        Dim STR_SQL As String = ""
        Dim LID_BUSCADO As Long
        Dim LID_IVA As Long
        Dim DBL_VALOR_IVA As Double
        Dim STR_IVA As String = ""


        'validacion de la descripcion
        If GRID_LINEAS.CurrentCell.ColumnIndex = 3 Then
            Select Case e.KeyCode

                Case Keys.F2

                    'enfocamos algo para si está en modo edición cambiar de control 
                    GRID_LINEAS.EndEdit()

                    'CREAR SQL DE LISTA DE HELP
                    '--------------------------

                    'compruebo que existe (Descripcion completa)
                    If GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Exit Sub

                    ' Single quotes are doubled because the name goes inside a quoted LIKE
                    ' pattern, so D'OR becomes '%D''OR%'.
                    Dim STR_NOMBRE As String = STR_FILTRO(GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value).Replace("'", "''")

                    STR_SQL = "SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND DESCRIPCION LIKE '%" & _
                                STR_NOMBRE & "%' AND ID_USUARIO = " & LID_LOGIN

                    'LLAMAR AL HELP
                    FRM_SELECCION.FICHA(STR_SQL, "BUSCAR REFERENCIA")

                    'SELECIÓN DE REGISTROS (Esta parte va en el formulario principal) 
                    '--------------------------------------------------------------
                    'usar lng_buscado para conocer si se ha escogido un articulo o se ha cancelado
                    LID_BUSCADO = FRM_SELECCION.ID_BUSCADO

                    ' ID_BUSCADO above 0 means the user picked a row; 0 means the search was
                    ' cancelled, and the line is left untouched.
                    If LID_BUSCADO > 0 Then

                        'ahora obtenemos los datos obligatorios al usuario (iva, descripcion larga)
                        'busco el valor
                        STR_SQL = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                        'diferenciamos si propaga o no (solo la apertura o si propaga las referencias reserva)
                        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If

                        ' Uses the same three-step IVA mapping as the reference-code column:
                        ' reference IVA ID, its VALOR, then this user's type with that VALOR.
                        LID_IVA = LNG_SCALAR(STR_SQL, "", "")
                        DBL_VALOR_IVA = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA)
                        'buscamos el registro 
                        STR_IVA = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND VALOR = " & DBL_VALOR_IVA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                        'valores obligatorios
                        GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_BUSCADO

                        'codigo interno de la referencia
                        STR_SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO

                        'diferenciamos si propaga o no (solo la apertura o si propaga las referencias reserva)
                        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If

                        GRID_LINEAS.Item("RefeRENCIA", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")

                        'nombre de factura
                        STR_SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                        'diferenciamos si propaga o no (solo la apertura o si propaga las referencias reserva)
                        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If

                        GRID_LINEAS.Item("NOMBRE", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")

                        'precio
                        STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                        'diferenciamos si propaga o no (solo la apertura o si propaga las referencias reserva)
                        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        ' Unlike typing a code, picking from the search overwrites name and price.
                        ' It also resets quantity to 1, discount to 0 and employee to
                        ' LID_EMPLEADO.
                        GRID_LINEAS.Item("PRECIO", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR(STR_SQL, "", ""), 3, 2)
                        GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA
                        GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
                        GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
                        GRID_LINEAS.Item("empleado", GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString


                        'calculamos totales
                        CALCULAR_TOTALES()


                    End If

            End Select

        End If


    End Sub

    ''' <summary>
    ''' Filters keystrokes in the grid's TextBox editors; setting KeyChar to ChrW(0) discards the
    ''' key. Quantity (column 4) accepts digits, backspace, and a minus sign only as the first
    ''' character. Price and discount (5 and 7) accept digits, backspace, Ctrl+C (ChrW(3)) and one
    ''' decimal comma that cannot come first. A typed dot is turned into a comma, so "12.5" arrives
    ''' as "12,5".
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(sender As Object, e As KeyPressEventArgs)

        'control de validaciones de cantidad, precio y dto, solo podran escribir numeros
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then

            If Not (IsNumeric(e.KeyChar)) And Not e.KeyChar = ChrW(8) And Not e.KeyChar = "-" Then
                e.KeyChar = ChrW(0)
            End If
            If e.KeyChar = "-" Then
                ' A minus typed into an empty box is kept, while "3" followed by "-" drops the
                ' minus.
                If CType(sender, TextBox).Text.Length > 0 Then e.KeyChar = ChrW(0)
            End If

        ElseIf GRID_LINEAS.CurrentCell.ColumnIndex = 5 Or GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then

            'validamos que sea punto o coma decimal
            If e.KeyChar = CStr(".") Then e.KeyChar = ","

            If Not (IsNumeric(e.KeyChar)) And Not e.KeyChar = ChrW(8) And Not e.KeyChar = "," And Not e.KeyChar = ChrW(3) Then
                e.KeyChar = ChrW(0)
            End If

            If e.KeyChar = "," Then
                'no puede ser el primer caracter
                If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ChrW(0)
                ' A second comma is rejected; with "1,5" in the box, another comma does nothing.
                If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then
                    e.KeyChar = ChrW(0)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills defaults in the current row when the user starts one: quantity 1, discount 0, employee
    ''' LID_EMPLEADO, price zero with the currency symbol, and the description of IVA type
    ''' LID_IVA_DEFECTO. Rows that already have an ID (loaded from the database) are left alone, and
    ''' only empty cells are set.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded

        If GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub

        'añadimos el iva y la cantidad por defecto
        Dim STR_SQL As String

        ' This default description is looked up on every call, before the ID check below decides
        ' whether it is used.
        STR_SQL = "SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA_DEFECTO & " AND ID_USUARIO = " & LID_LOGIN
        Dim STR_IVA_DEFECTO As String = STR_SCALAR(STR_SQL, "", "")

        'si ya existe algo escrito sobre la cantidad o el iva no lo machacamos 
        If GRID_LINEAS.Item("ID", GRID_LINEAS.CurrentRow.Index).Value Is Nothing = False Then
            Exit Sub

        Else
            'cantidad
            If GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            'dto
            If GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            'empleado
            If GRID_LINEAS.Item("empleado", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("empleado", GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString
            'precio
            If GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
            'iva
            If GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA_DEFECTO

        End If

    End Sub
    ''' <summary>
    ''' Removing rows recalculates the totals, and any exception from that is ignored. This handler
    ''' also fires for Rows.Clear in LIMPIAR and CARGAR_LINEAS.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GRID_LINEAS.RowsRemoved

        Try
            CALCULAR_TOTALES()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Leaving a row reruns the CellEndEdit defaults for the current column and recalculates, so
    ''' half-edited values are normalised before another row is used.
    ''' </summary>
    Private Sub GRID_LINEAS_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles GRID_LINEAS.RowValidated
        GRID_LINEAS_CellEndEdit(sender, e)
        CALCULAR_TOTALES()
    End Sub
    
    ''' <summary>
    ''' Checks everything GUARDAR needs and returns False at the first problem, focusing the control
    ''' at fault. It first commits any open edit and recalculates, so GUARDAR stores totals that
    ''' match the grid.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean

        'DECLARACION DE VARIABLES
        Dim STR_SQL As String = ""

        'marcar grid sin modo edicion
        GRID_LINEAS.EndEdit()
        CALCULAR_TOTALES()


        'COMPROBAMOS SI EXISTE ALGUNA LINEA MAL CONFIGURADA

        If TXT_NUMERO.Text = "" Then
            MsgBox("EL CAMPO NUMERO DE PRESUPUESTO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "Error: FALTAN DATOS")
            TXT_NUMERO.Focus()
            Return False
        Else

            'forzamos que siempre sean 8 digitos
            TXT_NUMERO.Text = TXT_NUMERO.Text.PadLeft(8, "0")


            ' Looks for another non-deleted budget of this user with the same padded number; "123"
            ' is compared as "00000123".
            STR_SQL = "SELECT ID" & _
                        " FROM TBL_PRESUPUESTOS_CABECERAS" & _
                        " WHERE ELIMINADO = 0" & _
                        " AND NUMERO = " & SQL_FORMATO(TXT_NUMERO.Text, 6, 2) & _
                        " AND ID_USUARIO = " & LID_LOGIN

            Select Case INT_ACCION
                Case 1
                    ' In edit mode the budget itself is excluded, so saving it again under its own
                    ' number is not a clash.
                    STR_SQL = STR_SQL & " AND ID <> " & LID_LOCAL
                Case 2

            End Select

            If LNG_SCALAR(STR_SQL, "", "") > 0 Then

                Select Case INT_ACCION
                    Case 1
                        MsgBox("YA EXISTE UN PRESUPUESTO CON ESTE CÓDIGO")
                        TXT_NUMERO.Focus()
                        Return False
                    Case 2
                        ' A new budget whose number was taken in the meantime silently gets the
                        ' next free number, and validation continues; only an edited budget is
                        ' stopped.
                        TXT_NUMERO.Text = OBTENER_ID("CS_REPORT_PRESUPUESTOS_RESUMEN", "NUMERO").ToString.PadLeft(8, "0")

                End Select
            End If


            'cliente seleccionado
            Dim DBL_CLIENTE As Double = COMBO_FORMATO(CMB_CLIENTE)
            ' A client value of 0 means nothing is selected in the combo.
            If DBL_CLIENTE = 0 Then
                MsgBox("EL CAMPO CLIENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                CMB_CLIENTE.Focus()
                Return False
            End If

            'linea en presupuesto
            If GRID_LINEAS.RowCount < 2 Then
                ' Only the entry row is present, so there is no real line to save.
                MsgBox("DEBE INTRODUCIR LINEAS EN LA PRESUPUESTO PARA PODER GUARDARLO... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                GRID_LINEAS.Focus()
                Return False
            Else
                'validamos que no esten vacíos
                For CONT As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                    If GRID_LINEAS.Rows(CONT).Cells(1).Value Is Nothing Then
                        ' Empty reference ID and code cells are set to "" so the .ToString calls
                        ' on them in GUARDAR do not meet Nothing.
                        GRID_LINEAS.Rows(CONT).Cells(1).Value = ""
                    End If

                    If GRID_LINEAS.Rows(CONT).Cells(2).Value Is Nothing Then
                        GRID_LINEAS.Rows(CONT).Cells(2).Value = ""
                    End If

                    ' An empty (Nothing) description compares equal to "" in Visual Basic, so
                    ' blank and untouched cells are both rejected; the employee cell is checked
                    ' the same way.
                    If GRID_LINEAS.Rows(CONT).Cells(3).Value = "" Then
                        MsgBox("SE HAN ENCONTRADO LINEAS CON LA DESCRIPCION DE LA REFERENCIA EN BLANCO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                        GRID_LINEAS.Focus()
                        Return False

                    ElseIf GRID_LINEAS.Rows(CONT).Cells(8).Value = "" Then
                        MsgBox("SE HAN ENCONTRADO LINEAS SIN EMPLEADO ASIGNADO, DEBE CORREGIRLAS ANTES DE GUARDAR... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                        GRID_LINEAS.Focus()
                        Return False

                    End If

                Next CONT

            End If

            Return True

        End If

    End Function

    Private Sub CMD_CLIENTE_DEPASO_Click(sender As Object, e As EventArgs) Handles CMD_CLIENTE_DEPASO.Click
        ' The walk-in client button only selects LID_PRIMER_CLIENTE.
        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
    End Sub

    ''' <summary>
    ''' Uses the same filter as the price column, plus "%", so the global discount box accepts a
    ''' percentage such as "10%".
    ''' </summary>
    Private Sub TXT_AD_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXT_AD.KeyPress

        'control de validaciones del importe o porcentaje, solo podran escribir numeros
        'validamos que sea punto o coma decimal
        If e.KeyChar = CStr(".") Then e.KeyChar = ","

        If Not (IsNumeric(e.KeyChar)) And Not e.KeyChar = ChrW(8) And Not e.KeyChar = "," And Not e.KeyChar = "%" And Not e.KeyChar = ChrW(3) Then
            e.KeyChar = ChrW(0)
        End If

        If e.KeyChar = "," Then
            'no puede ser el primer caracter
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ChrW(0)
            If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then
                e.KeyChar = ChrW(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies a global discount from TXT_AD. With "%", the number becomes every line's discount,
    ''' so "10%" sets 10 on each. Without "%", the number is taken as the wanted final amount and
    ''' turned into a percentage. The base is quantity × price of all lines (Yes) or of the current
    ''' line (No), and the discount is (base − amount) / base × 100. With a base of 200 and 50
    ''' typed, that gives 75, leaving 50 of 200.
    ''' </summary>
    Private Sub CMD_AD_Click(sender As Object, e As EventArgs) Handles CMD_AD.Click

        Dim BASE As Double = 0
        Dim DESCUENTO As Double = 0
        Dim DTO_ARRASTRE As Double = 0
        Dim BLN_DTO_MANUAL As Boolean = False
        Dim AUX_DTO As Double


        If TXT_AD.Text.Contains("%") = True Then

            TXT_AD.Text = TXT_AD.Text.Replace("%", "").Trim
            ' Percentages over 100 are refused, and the box is cleared.
            If DBL_FILTRO(TXT_AD.Text) > 100 Then
                MsgBox("EL DESCUENTO NO PUEDE VALER MAS DEL 100%", MsgBoxStyle.Exclamation, "ERROR")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If


            For CONT As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                'volcado del descuento en todas las linea
                GRID_LINEAS.Rows(CONT).Cells(7).Value = STR_FORMATO(TXT_AD.Text, 4, 2)
            Next CONT

            'calculo el total

            CALCULAR_TOTALES()
            TXT_AD.Text = ""

        Else

            'control de valores
            If DBL_FILTRO(TXT_AD.Text) = 0 Then
                MsgBox("EL IMPORTE DE DESCUENTO GLOBAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If

            'importe final deseado
            DESCUENTO = DBL_FILTRO(TXT_AD.Text)


            ' The button captions are changed through MOD_PANTALLAS.CustomMessageBox before the
            ' Yes/No box below. In the Select, Yes chooses the all-lines mode and No the
            ' current-line mode.
            MOD_PANTALLAS.CustomMessageBox.PatchMsgBox(New String() {"Aplicar Total", "Aplicar Linea"})

            'sacamos un mensaje preguntando que si se aplica el precio en la linea seleccionda
            Select Case MsgBox("¿Desea aplicar el descuento en la linea seleccionada o en el total?", vbYesNo, "Descuento")
                Case vbYes
                    BLN_DTO_MANUAL = True

                Case vbNo
                    BLN_DTO_MANUAL = False

            End Select

            If BLN_DTO_MANUAL = True Then

                'hallamos el total
                If DBL_FILTRO(TXT_TOTAL.Text) = 0 Then
                    ' The all-lines mode requires a non-zero total in the box, though the base it
                    ' uses is recomputed below from quantity × price.
                    MsgBox("LA SUMA DEL TOTAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                    TXT_TOTAL.Focus()
                    TXT_AD.Text = ""
                    Exit Sub
                End If

                BASE = 0

                For CONT As Integer = 0 To GRID_LINEAS.Rows.Count - 2

                    BASE += LNG_FILTRO(GRID_LINEAS.Rows(CONT).Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.Rows(CONT).Cells(5).Value)

                Next CONT

            Else

                'calculo el nuevo porcentaje en la linea en cuestion 
                'CASTEO EL VALOR DEL PRECIO SIN IVA
                BASE = LNG_FILTRO(GRID_LINEAS.CurrentRow.Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.CurrentRow.Cells(5).Value)

                ' In current-line mode, an amount above the line's quantity × price would give a
                ' negative percentage, so it is rejected.
                If DESCUENTO > BASE Then
                    MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DE LA LINEA", MsgBoxStyle.Exclamation, "ERROR")
                    TXT_AD.Focus()
                    TXT_AD.Text = ""
                    Exit Sub
                End If

            End If


            'CONTROLO EL DTO EN LA LINEA
            If DESCUENTO > BASE Then
                ' The same bound is checked again for both modes; in the all-lines mode this is
                ' the only check.
                MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DEL TICKET", MsgBoxStyle.Exclamation, "ERROR")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If


            '--------------------------------------------------

            'arrastre de precio
            DTO_ARRASTRE = BASE - DESCUENTO
            ' Example: base 80 and 60 typed gives (80 − 60) / 80 × 100 = 25, which is written with
            ' three decimals below.
            AUX_DTO = DTO_ARRASTRE / BASE * 100


            '--------
            'carga de grid y textbox
            'para mas tranquilidad pondremos 3 decimales 
            'y calculamos el dto por formula y asignamos al grid 

            If BLN_DTO_MANUAL = True Then

                ' Every line gets the same percentage, so each line amount shrinks in the same
                ' ratio and their sum reaches the typed amount, up to rounding.
                For CONT As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                    'volcado del descuento en todas las linea
                    GRID_LINEAS.Rows(CONT).Cells(7).Value = STR_FORMATO(AUX_DTO.ToString, 4, 3)
                Next CONT

            Else
                GRID_LINEAS.CurrentRow.Cells(7).Value = STR_FORMATO(AUX_DTO.ToString, 4, 3)

            End If

            'calculo de totales
            '-------------------------
            CALCULAR_TOTALES()
            TXT_AD.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' The budget is saved first because GUARDAR_FACTURA copies the header, totals and lines from
    ''' the stored rows, not from the form. The invoice ID is read before GUARDAR_FACTURA runs so
    ''' the invoice form can open the row it is about to create.
    ''' </summary>
    Private Sub CMD_CREAR_TICKET_Click(sender As Object, e As EventArgs) Handles CMD_CREAR_TICKET.Click
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                Dim LID_FACTURA As Long = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")
                'guardamos el ticket
                If GUARDAR_FACTURA() = True Then

                    'llamar a la ventana del ticket
                    FRM_FACTURAS_DETALLE.Ficha(1, LID_FACTURA)

                    'cerramos la ventana
                    Me.Dispose()
                Else
                    MsgBox("ERROR GUARDANDO EL TICKET A PARTIR DEL PRESUPUESTO")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same sequence as the ticket button, except that the debt screen opened depends
    ''' on LID_ACTIVIDAD.
    ''' </summary>
    Private Sub CMD_CREAR_ENCARGO_Click(sender As Object, e As EventArgs) Handles CMD_CREAR_ENCARGO.Click
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                Dim LID_DEUDA As Long = OBTENER_ID("TBL_DEUDAS", "ID")
                'guardamos el encargo
                If GUARDAR_ENCARGO() Then

                    'llamar a la ventana del encargo
                    Select Case LID_ACTIVIDAD
                        Case 3
                            FRM_IMPAGADOS_DETALLE_OPTICA.Ficha(1, LID_DEUDA)
                        Case Else
                            FRM_IMPAGADOS_DETALLE.Ficha(1, LID_DEUDA)
                    End Select

                    'cerramos la ventana
                    Me.Dispose()

                Else
                    MsgBox("ERROR GUARDANDO EL ENCARGO A PARTIR DEL PRESUPUESTO")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates an invoice from the stored budget with three INSERT ... SELECT statements: header,
    ''' totals, then lines. It returns False at the first failure, and inserts already made stay.
    ''' </summary>
    Private Function GUARDAR_FACTURA() As Boolean

        'declaracion de variables
        Dim STR_SQL As String = ""
        Dim LID_FACTURA As Long


        'tbl_ficha_factura
        '--------------------

        LID_FACTURA = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")
        Dim NUMERO_FACTURA As String

        ' The new invoice number is the next NUMERO among non-deleted rows of CS_FACTURAS_TICKET,
        ' padded to eight digits.
        NUMERO_FACTURA = OBTENER_ID("(SELECT * FROM CS_FACTURAS_TICKET WHERE ELIMINADO = 0) AS A", "NUMERO").ToString.PadLeft(8, "0")

        'INSERTAMOS EN LA CABECERA
        STR_SQL = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ID_PRESUPUESTO, ELIMINADO)"
        ' Date, time and client come from the budget header. ID_PRESUPUESTO links the invoice back
        ' to the budget, and CARGAR_TOTALES and LBL_TICKET_Click search on it.
        STR_SQL = STR_SQL & " SELECT ID_USUARIO, " & SQL_FORMATO(NUMERO_FACTURA, 6, 2) & ",FECHA, HORA, CLIENTE,2,1,0," & LID_LOCAL & ",0 "
        STR_SQL = STR_SQL & " FROM TBL_PRESUPUESTOS_CABECERAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        'ACTUALIZO LA CABECERA DE LA FICHA (HAGO TRUE O FALSE PARA VER SI DA ERROR O NO Y PODER AVISAR AL USUARIO)
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If


        'OBTENEMOS LOS TOTALES 
        STR_SQL = "INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        STR_SQL = STR_SQL & " SELECT ID_USUARIO, " & LID_FACTURA & ", SUMA, DTO, BASE_IMP, IVA, TOTAL FROM TBL_PRESUPUESTOS_TOTALES WHERE ID_PRESUPUESTO = " & LID_LOCAL

        'ACTUALIZO LOS TOTALES (HAGO TRUE O FALSE PARA VER SI DA ERROR O NO Y PODER AVISAR AL USUARIO)
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        STR_SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
        ' ELIMINADO is copied as stored, so lines soft-deleted from the budget arrive already
        ' marked as deleted.
        STR_SQL = STR_SQL & " SELECT ID_USUARIO, " & LID_FACTURA & ", ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO "
        STR_SQL = STR_SQL & " FROM TBL_PRESUPUESTOS_LINEAS WHERE ID_PRESUPUESTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        'ACTUALIZO LAS LINEAS (HAGO TRUE O FALSE PARA VER SI DA ERROR O NO Y PODER AVISAR AL USUARIO)
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Creates a debt (encargo) for the whole budget total, with nothing paid and the total
    ''' pending. It then copies each grid line into TBL_DEUDAS_LINEAS under the debt ID read at the
    ''' start. Unlike GUARDAR_FACTURA, it reads from the form rather than the stored rows.
    ''' </summary>
    Public Function GUARDAR_ENCARGO() As Boolean

        'declaracion de variables
        Dim STR_SQL As String = ""
        Dim LID_DEUDA As Long = OBTENER_ID("TBL_DEUDAS", "ID")

        'tbl_deudas
        '--------------------

        STR_SQL = "INSERT INTO TBL_DEUDAS (ID_USUARIO, FECHA_IMPAGO, ID_CLIENTE, CONCEPTO, IMPORTE, PAGADO, PENDIENTE, COMPLETADO, DEUDA, ID_PRESUPUESTO, ELIMINADO)"
        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
        STR_SQL = STR_SQL & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
        STR_SQL = STR_SQL & COMBO_FORMATO(CMB_CLIENTE) & ","
        ' The concept is "IMPORTE A CUENTA: " followed by the first line's description.
        STR_SQL = STR_SQL & SQL_FORMATO("IMPORTE A CUENTA: " & GRID_LINEAS.Item(3, 0).Value.ToString, 6, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ", 0,"
        STR_SQL = STR_SQL & SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ", 0, 1, " & LID_LOCAL & " ,0)"

        'ACTUALIZO LA CABECERA DE LA DEUDA (HAGO TRUE O FALSE PARA VER SI DA ERROR O NO Y PODER AVISAR AL USUARIO)
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ACTUALIZANDO LA DEUDA", MsgBoxStyle.Exclamation)
            Return False

        End If

        ' Each line's IVA description is mapped back to the user's type ID, as in GUARDAR's edit
        ' path, without filtering out deleted types.
        For CONT As Integer = 0 To GRID_LINEAS.Rows.Count - 2
            'busco el valor
            Dim LID_IVA As Long = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, CONT).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")

            STR_SQL = " INSERT INTO TBL_DEUDAS_LINEAS (ID_USUARIO, ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
            STR_SQL = STR_SQL & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
            STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_DEUDA & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(1, CONT).Value.ToString, 7, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(2, CONT).Value.ToString, 6, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(3, CONT).Value.ToString, 6, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(4, CONT).Value.ToString, 7, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(5, CONT).Value.ToString, 2, 2) & ","
            STR_SQL = STR_SQL & LID_IVA & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(7, CONT).Value.ToString, 2, 3) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(8, CONT).Value.ToString, 7, 2) & ",0)"


            'ACTUALIZO LA LINEA (HAGO TRUE O FALSE PARA VER SI DA ERROR O NO Y PODER AVISAR AL USUARIO)
            If SQL_QUERY(STR_SQL, "", "") = False Then
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                Return False
            End If

        Next CONT

        Return True
    End Function

    ''' <summary>
    ''' F2 in the client combo searches clients whose AP contains the typed text and selects the one
    ''' picked. When the DATOSCLIENTES flag is set, the search shows asterisks instead of phone,
    ''' mobile and email.
    ''' </summary>
    Private Sub CMB_CLIENTE_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CMB_CLIENTE.KeyDown
        Dim BLN_NO_PREVISUALIZAR_TELEFONOS As Boolean = True
        Select Case e.KeyCode

            'verificar
            Case Keys.F2

                'DECLARACION DE VARIABLES
                Dim STR_SQL As String = ""
                Dim LID_BUSCADO As Long

                'busqueda de clientes sin identidad
                If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = False Then
                    STR_SQL = " SELECT ID, AP AS NOMBRE, TELEFONO, MOVIL, EMAIL "
                Else
                    If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = BLN_NO_PREVISUALIZAR_TELEFONOS Then
                        STR_SQL = " Select ID, AP As NOMBRE, '*******' AS TELEFONO, '*******' AS MOVIL, '*******' AS EMAIL "
                    End If
                End If
                STR_SQL = STR_SQL & " FROM CS_CLIENTES WHERE ELIMINADO = 0 AND AP LIKE '%" & CMB_CLIENTE.Text.Replace("'", "''") & "%' AND ID_USUARIO = " & LID_LOGIN


                'LLAMAR AL HELP
                FRM_SELECCION.FICHA(STR_SQL, "BUSCAR CLIENTE")

                'SELECIÓN DE REGISTROS (Esta parte va en el formulario principal) 
                '--------------------------------------------------------------
                'usar lng_buscado para conocer si se ha escogido un cliente o se ha cancelado
                LID_BUSCADO = FRM_SELECCION.ID_BUSCADO

                If LID_BUSCADO > 0 Then

                    ' Text is set as well as SelectedValue so the combo shows the chosen client's
                    ' AP.
                    Dim STR_NOMBRE As String = STR_SCALAR("SELECT AP FROM CS_CLIENTES WHERE ID = " & LID_BUSCADO & " AND ID_USUARIO = " & LID_LOGIN, "", "")

                    'cargamos los datos
                    CMB_CLIENTE.SelectedValue = LID_BUSCADO
                    CMB_CLIENTE.Text = STR_NOMBRE
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Opens the linked invoice, then hides the label and re-enables ticket creation. It then
    ''' repeats the lookup from CARGAR_TOTALES: if a non-deleted invoice for this budget still
    ''' exists after that form closes, the label and the disabled button come back. Exceptions are
    ''' swallowed.
    ''' </summary>
    Private Sub LBL_TICKET_Click(sender As Object, e As EventArgs) Handles LBL_TICKET.Click

        Try
            Dim LID_FACTURA As Long = LNG_FILTRO(LBL_TICKET.Tag)

            Dim FRM_FACTURA As New FRM_FACTURAS_DETALLE
            FRM_FACTURA.Ficha(1, LID_FACTURA)

            LBL_TICKET.Visible = False
            LBL_TICKET.Tag = ""
            CMD_CREAR_TICKET.Enabled = True

            'refrescamos los datos 
            Dim STR_SQL As String = "SELECT MAX(ID) AS ID FROM TBL_FACTURAS_CABECERAS" & _
                      " WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID_PRESUPUESTO = " & LID_LOCAL

            LID_FACTURA = LNG_SCALAR(STR_SQL, "", "")

            If LID_FACTURA > 0 Then
                Dim STR_NUMERO As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS" & _
                       " WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                LBL_TICKET.Visible = True
                LBL_TICKET.Tag = LID_FACTURA
                LBL_TICKET.Text = "TICKET: T" & STR_NUMERO

                CMD_CREAR_TICKET.Enabled = False

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Printing saves first so the ticket for LID_LOCAL shows the current data.
    ''' </summary>
    Private Sub ImprimirTicketToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirTicketToolStripMenuItem.Click
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                IMPRIMIR_TICKET("PRESUPUESTO", LID_LOCAL)
            End If
        End If
    End Sub

    Private Sub ImprimirA4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirA4ToolStripMenuItem.Click
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                ' The report is filtered to this budget by its ID in the summary view.
                FRM_REPORTS.Ficha("PRESUPUESTO.RPT", "{CS_REPORT_PRESUPUESTOS_RESUMEN.ID} = " & LID_LOCAL)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Detects a double click by hand. The Static keeps the previous click time between calls and
    ''' starts at the 1900 sentinel. Two clicks less than 500 ms apart open the selected client's
    ''' detail, so clicks 300 ms apart open it and clicks 700 ms apart do not. Client IDs of 1 or
    ''' less are not opened. Afterwards the combo is reloaded and the same client reselected,
    ''' falling back to LID_PRIMER_CLIENTE.
    ''' </summary>
    Private Sub CMB_CLIENTE_MouseClick(sender As Object, e As MouseEventArgs) Handles CMB_CLIENTE.MouseClick

        'CONTROL DE 'DOBLE CLICK'
        Static BLN_ESTADO_CMB_CLIENTE_CLICK_CLICK As DateTime = "01/01/1900"

        If BLN_ESTADO_CMB_CLIENTE_CLICK_CLICK.Date = "01/01/1900" Then
            'si es la primera vez (1900)
            BLN_ESTADO_CMB_CLIENTE_CLICK_CLICK = Date.Now
            'salimos
            Exit Sub
        Else

            'control
            If (Date.Now.AddMilliseconds(-500)) < BLN_ESTADO_CMB_CLIENTE_CLICK_CLICK Then

                'verificar si el combo tiene un cliente registrado o esta en blanco (registro 1)
                Dim LID_CLIENTE As Long = COMBO_FORMATO(CMB_CLIENTE)

                If LID_CLIENTE > 1 Then

                    'declaracion de formularios 
                    Dim MTTO As New FRM_CLIENTES_DETALLE


                    'llamar al Mtto de clientes pasando el id del cliente seleccionado
                    MTTO.Ficha(1, LID_CLIENTE)


                    LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCION, True)
                    'selecciono
                    CMB_CLIENTE.SelectedValue = LID_CLIENTE
                    If CMB_CLIENTE.Text = "" Then CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE

                End If

            End If

            'ME ENGANCHO
            BLN_ESTADO_CMB_CLIENTE_CLICK_CLICK = Date.Now

        End If

    End Sub
End Class
