Partial Public Class FRM_CLIENTES_DETALLE
    Inherits System.Windows.Forms.Form

    Private Sub CARGAR_COMBOS()

        ' The points panel is set up only when the user has points permission (BLN_SEG) and points
        ' are enabled (BLN_PUNTOS). ACTIVAR_PUNTOS receives the client's own points flag, which
        ' the points handlers in the other part of this class also read.
        If BLN_SEG(INT_BLNSEG.PUNTOS) = True And BLN_PUNTOS = True Then
            ACTIVAR_PUNTOS(BLN_PUNTOS_CLIENTE)
            CARGAR_GRID_PUNTOS(LID_LOCAL)
        End If

        ' LID_ACTIVIDAD decides which history grids are filled. Value 1 loads only the colour
        ' grid, 2 and 11 load the same five grids, and 3 loads the two optometry grids. Any other
        ' value loads none of them, and the ticket, debt and bono grids below are loaded in every
        ' case.
        Select Case LID_ACTIVIDAD
            Case 1
                LLENAR_GRID(Me.GRID_COLOR, "SELECT * FROM CS_CLIENTES_COLOR WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA", True, "", "")
                Me.GRID_COLOR.DefaultCellStyle.ForeColor = Color.Black
            Case 2
                LLENAR_GRID(Me.GRID_EXPLORACION, "SELECT * FROM CS_CLIENTES_EXPLORACION WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA", True, "", "")
                Me.GRID_EXPLORACION.DefaultCellStyle.ForeColor = Color.Black
                LLENAR_GRID(Me.GRID_MEDIDAS, "SELECT * FROM CS_CLIENTES_MEDIDAS WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA", True, "", "")
                Me.GRID_MEDIDAS.DefaultCellStyle.ForeColor = Color.Black
                LLENAR_GRID(Me.GRID_PIEL, "SELECT * FROM CS_CLIENTES_PIEL WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA", True, "", "")
                Me.GRID_PIEL.DefaultCellStyle.ForeColor = Color.Black
                LLENAR_GRID(Me.GRID_LASER, "SELECT * FROM CS_CLIENTES_LASER WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA", True, "", "")
                Me.GRID_LASER.DefaultCellStyle.ForeColor = Color.Black
            Case 11
                LLENAR_GRID(Me.GRID_COLOR, "SELECT * FROM CS_CLIENTES_COLOR WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA", True, "", "")
                Me.GRID_COLOR.DefaultCellStyle.ForeColor = Color.Black
                LLENAR_GRID(Me.GRID_EXPLORACION, "SELECT * FROM CS_CLIENTES_EXPLORACION WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA", True, "", "")
                Me.GRID_EXPLORACION.DefaultCellStyle.ForeColor = Color.Black
                LLENAR_GRID(Me.GRID_MEDIDAS, "SELECT * FROM CS_CLIENTES_MEDIDAS WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA", True, "", "")
                Me.GRID_MEDIDAS.DefaultCellStyle.ForeColor = Color.Black
                LLENAR_GRID(Me.GRID_PIEL, "SELECT * FROM CS_CLIENTES_PIEL WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA", True, "", "")
                Me.GRID_PIEL.DefaultCellStyle.ForeColor = Color.Black
                LLENAR_GRID(Me.GRID_LASER, "SELECT * FROM CS_CLIENTES_LASER WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA", True, "", "")
                Me.GRID_LASER.DefaultCellStyle.ForeColor = Color.Black
            Case 3 'OPTOMETRISTA
                ' Unlike the other history grids, these two are ordered newest first.
                LLENAR_GRID(Me.GRID_OPTOMETRIA, "SELECT * FROM CS_CLIENTES_OPTOMETRIA WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA DESC", True, "", "")
                Me.GRID_OPTOMETRIA.DefaultCellStyle.ForeColor = Color.Black
                LLENAR_GRID(Me.GRID_LENTILLAS, "SELECT * FROM CS_CLIENTES_CONTACTOLOGIA WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA DESC", True, "", "")
                Me.GRID_LENTILLAS.DefaultCellStyle.ForeColor = Color.Black
        End Select

        'GRID DE TICKETS 
        LLENAR_GRID_TICKETS()

        LLENAR_GRID_DEUDAS()

        'GRID DE BONOS
        LLENAR_GRID_BONOS()

    End Sub

    ''' <summary>
    ''' Lists the client's debts that are not flagged deleted. They are ordered by unpaid date,
    ''' newest first, and rows on the same date are ordered by highest ID first.
    ''' </summary>
    Private Sub LLENAR_GRID_DEUDAS()
        Dim STR_SQL As String = ""
        'GRID_DEUDAS
        STR_SQL = " SELECT A.ID, A.FECHA_IMPAGO AS FECHA, 'I' + RIGHT('00000000' + CAST(A.ID AS NVARCHAR),8) AS CODIGO, "
        STR_SQL = STR_SQL & " ISNULL(A.COMPLETADO,0) AS COMPL, IMPORTE AS TOTAL, PENDIENTE AS PDTE "
        STR_SQL = STR_SQL & " FROM TBL_DEUDAS A "
        STR_SQL = STR_SQL & " WHERE ELIMINADO = 0 AND A.ID_CLIENTE =  " & LID_LOCAL & " AND A.ID_USUARIO = " & LID_LOGIN
        STR_SQL = STR_SQL & " ORDER BY FECHA_IMPAGO DESC, ID DESC "
        LLENAR_GRID(Me.GRID_DEUDAS, STR_SQL, True, "", "")
        Me.GRID_DEUDAS.DefaultCellStyle.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Lists only this client's documents of TIPO 2, ordered by date with the newest first.
    ''' </summary>
    Private Sub LLENAR_GRID_TICKETS()
        Dim STR_SQL As String = ""
        'GRID_TICKETS 
        STR_SQL = " SELECT A.ID, A.FECHA, LTRIM(RTRIM(D.LETRA)) + LTRIM(RTRIM(A.NUMERO)) AS CODIGO, UPPER(E.FPAGO) AS FPAGO, C.TOTAL "
        STR_SQL = STR_SQL & " FROM TBL_FACTURAS_CABECERAS A "
        STR_SQL = STR_SQL & " LEFT JOIN TBL_FACTURAS_TOTALES C ON A.ID = C.ID_FACTURA AND A.ID_USUARIO = C.ID_USUARIO "
        STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_FPAGO AS E ON A.FPAGO = E.ID "
        STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_TIPO_DOCUMENTO AS D ON A.TIPO = D.ID "
        STR_SQL = STR_SQL & " WHERE A.ELIMINADO = 0 AND A.TIPO = 2 AND A.CLIENTE =  " & LID_LOCAL & " AND A.ID_USUARIO = " & LID_LOGIN
        STR_SQL = STR_SQL & " ORDER BY FECHA DESC, CODIGO DESC"
        LLENAR_GRID(Me.GRID_TICKETS, STR_SQL, True, "", "")
        Me.GRID_TICKETS.DefaultCellStyle.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' Lists the client's bonos with the allowed visits (V), the visits already used (R), a used-up
    ''' flag (ID_C) and an invoiced flag (ID_F). GRID_BONOS_CellFormatting reads the two flags by
    ''' column position, so the select order matters.
    ''' </summary>
    Private Sub LLENAR_GRID_BONOS()
        Dim STR_SQL As String = ""

        STR_SQL = " SELECT A.ID, A.FECHA, B.NOMBRE, A.VISITAS AS V, ISNULL(C.VISITAS,0) AS R, "
        ' ID_C is 1 once used visits reach the allowed count, for example 10 of 10. With no
        ' recorded visits C.VISITAS is NULL, the comparison is not true, and ID_C is 0.
        STR_SQL = STR_SQL + " A.IMPORTE AS IMP, CASE WHEN C.VISITAS >= A.VISITAS THEN 1 ELSE 0 END AS ID_C, "
        ' ID_F is 1 only when the bono points to an invoice (ID_FACTURA > 0) whose header row
        ' exists and is not flagged deleted.
        STR_SQL = STR_SQL + " CASE WHEN D.ELIMINADO = 0 AND A.ID_FACTURA > 0 THEN 1 ELSE 0 END AS ID_F, A.PENDIENTE AS PEN "
        STR_SQL = STR_SQL + " FROM TBL_CLIENTES_BONOS A "
        STR_SQL = STR_SQL + " LEFT JOIN TBL_AUX_BONOS AS B ON A.BONO = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
        ' Used visits come from two sources, diary entries and manual bono visits. Each source is
        ' counted on its own, the two are stacked with UNION ALL, and the counts are summed per
        ' bono and user. For example, 3 diary entries plus 2 manual visits give R = 5.
        STR_SQL = STR_SQL + " LEFT JOIN ( SELECT ID_BONO, ID_USUARIO, SUM(V) AS VISITAS FROM "
        STR_SQL = STR_SQL + " (SELECT ID_BONO, ID_USUARIO, COUNT(*) AS V FROM TBL_DIETARIO WHERE ELIMINADO = 0 AND ID_BONO > 0 GROUP BY ID_BONO, ID_USUARIO "
        STR_SQL = STR_SQL + " UNION ALL SELECT ID_BONO, ID_USUARIO, COUNT(*) FROM TBL_CLIENTES_BONOS_VISITAS WHERE ELIMINADO = 0 AND ID_BONO > 0 "
        STR_SQL = STR_SQL + " GROUP BY ID_BONO, ID_USUARIO) A "
        STR_SQL = STR_SQL + " GROUP BY ID_BONO, ID_USUARIO) C ON A.ID = C.ID_BONO AND A.ID_USUARIO = C.ID_USUARIO "
        STR_SQL = STR_SQL + " LEFT JOIN TBL_FACTURAS_CABECERAS D ON A.ID_FACTURA = D.ID AND A.ID_USUARIO = D.ID_USUARIO "
        STR_SQL = STR_SQL + " WHERE A.ELIMINADO = 0 AND A.ID_USUARIO = " & LID_LOGIN & " AND A.ID_CLIENTE = " & LID_LOCAL
        LLENAR_GRID(Me.GRID_BONOS, STR_SQL, True, "", "")
        Me.GRID_BONOS.DefaultCellStyle.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Turns the text red when the value at column index 4 is negative; that index matches TOTAL,
    ''' the fifth selected column. Any error while reading the cell leaves the default style.
    ''' </summary>
    Private Sub GRID_TICKETS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_TICKETS.CellFormatting
        Try
            If DBL_FILTRO(Me.GRID_TICKETS.Item(4, e.RowIndex).Value) < 0 Then e.CellStyle.ForeColor = Color.Red
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Index 6 is ID_C and index 7 is ID_F in the bono query. Bonos not yet used up get red text,
    ''' and invoiced bonos get a light green background. A comparison that throws, such as on an
    ''' empty cell, is swallowed and the cell keeps its default style.
    ''' </summary>
    Private Sub GRID_BONOS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_BONOS.CellFormatting

        Try
            If Me.GRID_BONOS.Item(6, e.RowIndex).Value = 0 Then e.CellStyle.ForeColor = Color.Red
            If Me.GRID_BONOS.Item(7, e.RowIndex).Value > 0 Then e.CellStyle.BackColor = Color.LightGreen

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The form closes only when validation and the save both succeed. Otherwise it stays open with
    ''' the entered data.
    ''' </summary>
    Private Sub CMD_GUARDAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then Me.Dispose()
        End If
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_SQL As String = ""
        ' Only Yes continues; No and Cancel both leave the record untouched.
        If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO " & LID_LOCAL) = MsgBoxResult.Yes Then
            Select Case INT_ACCION
                ' INT_ACCION 2 is a client that has not been inserted yet, so there is nothing to
                ' delete and the form just closes.
                Case 2
                    Me.Dispose()
                Case 1
                    ' This is a soft delete that only sets ELIMINADO. The row stays in the table,
                    ' and the queries here that filter on ELIMINADO = 0 skip it.
                    STR_SQL = "UPDATE TBL_CLIENTES SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL & " And ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(STR_SQL, "", "") = True Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Inserts (INT_ACCION 2) or updates (INT_ACCION 1) the client from the form controls and
    ''' returns whether the statement succeeded. VALIDAR_CONTROLES must run first because it pads
    ''' the code and sets LID_POBLACION, and both values are written here.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim str_SQL As String = ""

        Select Case INT_ACCION
            Case 2
                ' LID_LOCAL takes its value from OBTENER_ID before the insert. The bono, ticket
                ' and folder actions that run after GUARDAR pass LID_LOCAL on.
                LID_LOCAL = OBTENER_ID("TBL_CLIENTES", "ID")
                str_SQL = "INSERT INTO TBL_CLIENTES (CODIGO, DNI, ENVIAR, NOMBRE, APELLIDOS, SEXO, FECHA_NACIMIENTO, DOMICILIO, ID_POBLACION,"
                str_SQL = str_SQL & " TELEFONO, MOVIL, EMAIL, DOCUMENTOS, OBSERVACIONES, PUNTOS, FECHA_PUNTOS, FECHA_ALTA, ID_USUARIO, ELIMINADO)"
                str_SQL = str_SQL & " VALUES ("
                str_SQL = str_SQL & SQL_FORMATO(Me.TXT_CODIGO.Text, 6, 2) & ","
                str_SQL = str_SQL & SQL_FORMATO(Me.TXT_DNI.Text, 6, 2) & ","
                str_SQL = str_SQL & BOOL_FORMATO(Me.CHK_ENVIAR.Checked) & ","
                str_SQL = str_SQL & SQL_FORMATO(Me.TXT_NOMBRE.Text, 6, 2) & ","
                str_SQL = str_SQL & SQL_FORMATO(Me.TXT_APELLIDOS.Text, 6, 2) & ","
                str_SQL = str_SQL & SQL_FORMATO(Me.CMB_SEXO.Text, 6, 2) & ","
                str_SQL = str_SQL & SQL_FORMATO(Me.DTP_FECHA_NACIMIENTO.Text, 1, 2) & ","
                str_SQL = str_SQL & SQL_FORMATO(Me.TXT_DOMICILIO.Text, 6, 2) & ","
                str_SQL = str_SQL & LID_POBLACION & ","
                str_SQL = str_SQL & SQL_FORMATO(Me.TXT_TELEFONO.Text, 6, 2) & ","
                str_SQL = str_SQL & SQL_FORMATO(Me.TXT_SMS.Text, 6, 2) & ","
                str_SQL = str_SQL & SQL_FORMATO(Me.TXT_EMAIL.Text, 6, 2) & ","
                ' The DOCUMENTOS column stores the documents folder path held in TXT_BUSCAR.
                str_SQL = str_SQL & SQL_FORMATO(Me.TXT_BUSCAR.Text, 6, 2) & ","
                str_SQL = str_SQL & SQL_FORMATO(Me.TXT_OBSERVACIONES.Text, 6, 2) & ","
                str_SQL = str_SQL & BOOL_FORMATO(Me.CHK_ACTIVAR.Checked) & ","
                str_SQL = str_SQL & SQL_FORMATO(Me.DTP_FECHA_PUNTOS.Text, 1, 2) & ","
                ' FECHA_ALTA comes from the database clock, and ELIMINADO starts at 0.
                str_SQL = str_SQL & " CURRENT_TIMESTAMP," & LID_LOGIN & " ,0)"

            Case 1
                str_SQL = "UPDATE TBL_CLIENTES"
                str_SQL = str_SQL & " SET CODIGO = " & SQL_FORMATO(Me.TXT_CODIGO.Text, 6, 2)
                str_SQL = str_SQL & ", DNI = " & SQL_FORMATO(Me.TXT_DNI.Text, 6, 2)
                str_SQL = str_SQL & " ,ENVIAR = " & BOOL_FORMATO(Me.CHK_ENVIAR.Checked)
                str_SQL = str_SQL & " ,NOMBRE = " & SQL_FORMATO(Me.TXT_NOMBRE.Text, 6, 2)
                str_SQL = str_SQL & " ,APELLIDOS = " & SQL_FORMATO(Me.TXT_APELLIDOS.Text, 6, 2)
                str_SQL = str_SQL & " ,SEXO = " & SQL_FORMATO(Me.CMB_SEXO.Text, 6, 2)
                str_SQL = str_SQL & " ,FECHA_NACIMIENTO = " & SQL_FORMATO(Me.DTP_FECHA_NACIMIENTO.Text, 1, 2)
                str_SQL = str_SQL & " ,DOMICILIO = " & SQL_FORMATO(Me.TXT_DOMICILIO.Text, 6, 2)
                str_SQL = str_SQL & " ,ID_POBLACION = " & LID_POBLACION
                str_SQL = str_SQL & " ,TELEFONO = " & SQL_FORMATO(Me.TXT_TELEFONO.Text, 6, 2)
                str_SQL = str_SQL & " ,MOVIL = " & SQL_FORMATO(Me.TXT_SMS.Text, 6, 2)
                str_SQL = str_SQL & " ,EMAIL = " & SQL_FORMATO(Me.TXT_EMAIL.Text, 6, 2)
                str_SQL = str_SQL & " ,DOCUMENTOS = " & SQL_FORMATO(Me.TXT_BUSCAR.Text, 6, 2)
                str_SQL = str_SQL & " ,OBSERVACIONES = " & SQL_FORMATO(Me.TXT_OBSERVACIONES.Text, 6, 2)
                str_SQL = str_SQL & " ,PUNTOS = " & BOOL_FORMATO(Me.CHK_ACTIVAR.Checked)
                str_SQL = str_SQL & " ,FECHA_PUNTOS = " & SQL_FORMATO(Me.DTP_FECHA_PUNTOS.Text, 1, 2)
                ' Both the ID and the user must match, so the statement never touches another
                ' user's client.
                str_SQL = str_SQL & " WHERE ID = " & LID_LOCAL & " And ID_USUARIO = " & LID_LOGIN
        End Select

        If SQL_QUERY(str_SQL, "", "") = False Then
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
            GUARDAR = False
        Else
            ' Switching to INT_ACCION 1 makes every later save in this form an update.
            ' CMD_NUEVO_BONO, CMD_NUEVO_TICKET and the other actions call GUARDAR again and again,
            ' and without this switch they would insert the client a second time.
            INT_ACCION = 1
            GUARDAR = True
            'REFRESCAR LOS CLIENTES
            Try
                Dim WS As New SoldaVioWs.Services
                WS.Url = STR_SERVIDOR & "/Services.asmx"
                DT_CLIENTES = WS.DB_DATATABLE("SELECT * FROM CS_CLIENTES WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY NOM", STR_TOKEN, STR_BD)
            Catch ex As Exception
            End Try
        End If

    End Function

    ''' <summary>
    ''' Checks the form in order: code, duplicate code, name, e-mail, then location. It stops at the
    ''' first problem, shows a message and focuses that control, and returns True only when every
    ''' check passes. It also changes state, because it rewrites TXT_CODIGO and may set
    ''' LID_POBLACION.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        Dim STR_SQL As String

        VALIDAR_CONTROLES = False
        STR_SQL = ""

        If Me.TXT_CODIGO.Text = "" Then
            MsgBox("EL CAMPO CODIGO DE CLIENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            Me.TXT_CODIGO.Focus()
            Exit Function
        End If

        ' Codes are kept at five characters. "42" becomes "00042", and a longer entry keeps only
        ' its last five characters, so "1234567" becomes "34567".
        Me.TXT_CODIGO.Text = Microsoft.VisualBasic.Right("00000" & Me.TXT_CODIGO.Text, 5)
        STR_SQL = "SELECT ID FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND CODIGO = " & SQL_FORMATO(Me.TXT_CODIGO.Text, 6, 2)
        ' When editing, the client's own row is excluded, so keeping the same code is not reported
        ' as a duplicate.
        If INT_ACCION = 1 Then STR_SQL = STR_SQL & " AND ID <> " & LID_LOCAL

        If LNG_SCALAR(STR_SQL, "", "") > 0 Then
            Select Case INT_ACCION
                Case 1
                    MsgBox("YA EXISTE UN CLIENTE CON ESTE CÓDIGO")
                    Me.TXT_CODIGO.Focus()
                    Exit Function
                ' For a new client a taken code is not an error. It is silently replaced by a
                ' fresh value from OBTENER_ID, padded to five digits the same way.
                Case 2
                    Me.TXT_CODIGO.Text = Microsoft.VisualBasic.Right("00000" & OBTENER_ID("TBL_CLIENTES", "CODIGO").ToString, 5)
            End Select
        End If

        If Me.TXT_NOMBRE.Text = "" Then
            MsgBox("EL CAMPO NOMBRE DE CLIENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            Me.TXT_NOMBRE.Focus()
            Exit Function
        End If

        If Me.TXT_EMAIL.Text <> "" Then
            If COMPROBAR_MAIL(Me.TXT_EMAIL.Text) = False Then
                MsgBox("EL CAMPO EMAIL ES INCORRECTO")
                Me.TXT_EMAIL.Focus()
                Exit Function
            End If
        End If

        ' If all three location fields are filled, GUARDAR_POBLACION provides the town ID, and a
        ' result of 0 fails validation. If all three are empty, the ID is cleared to 0. Any
        ' partial mix leaves LID_POBLACION as it was.
        If Me.TXT_PROVINCIA.Text <> "" And Me.TXT_POBLACION.Text <> "" And Me.TXT_CODIGO_POSTAL.Text <> "" Then
            LID_POBLACION = GUARDAR_POBLACION()
            If LID_POBLACION = 0 Then
                MsgBox("DEBE INTRODUCIR LA POBLACION, PROVINCIA Y CODIGO POSTAL ... ", MsgBoxStyle.Exclamation)
                Me.TXT_CODIGO_POSTAL.Focus()
                Exit Function
            End If
        ElseIf Me.TXT_PROVINCIA.Text = "" And Me.TXT_POBLACION.Text = "" And Me.TXT_CODIGO_POSTAL.Text = "" Then
            LID_POBLACION = 0
        End If

        VALIDAR_CONTROLES = True

    End Function

    ''' <summary>
    ''' The client is saved first, so the new bono is created against a stored LID_LOCAL. The bono
    ''' and ticket grids are reloaded after FRM_CLIENTES_BONOS.Ficha returns.
    ''' </summary>
    Private Sub CMD_NUEVO_BONO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_NUEVO_BONO.Click

        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                FRM_CLIENTES_BONOS.Ficha(2, LID_LOCAL, 0)
                LLENAR_GRID_BONOS()
                LLENAR_GRID_TICKETS()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the selected bono with action 1 and its ID. An empty grid or any error does nothing.
    ''' </summary>
    Private Sub GRID_BONOS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_BONOS.DoubleClick
        Try
            If Me.GRID_BONOS.Rows.Count < 1 Then Exit Sub
            FRM_CLIENTES_BONOS.Ficha(1, LID_LOCAL, Me.GRID_BONOS.CurrentRow.Cells("ID").Value)
            LLENAR_GRID_BONOS()
            LLENAR_GRID_TICKETS()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Validates and saves the client, reloads the shared client list, and only then opens a new
    ''' ticket for this client with action 2.
    ''' </summary>
    Private Sub CMD_NUEVO_TICKET_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_NUEVO_TICKET.Click


        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then

                'DESACTIVAR EL BOTON
                CMD_NUEVO_TICKET.Enabled = False

                'REFRESCAR LOS CLIENTES
                Dim STR_SQL As String
                STR_SQL = "SELECT * FROM CS_CLIENTES WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY NOM"
                Try
                    Dim WS As New SoldaVioWs.Services
                    WS.Url = STR_SERVIDOR & "/Services.asmx"
                    DT_CLIENTES = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                Catch ex As Exception
                    ' If the list cannot be reloaded, the ticket form is not opened.
                    MsgBox("ERROR ACTUALIZANDO LOS CLIENTES: " & ex.Message, MsgBoxStyle.Exclamation)
                    Exit Sub
                Finally
                    'REACTIVAR EL BOTON
                    CMD_NUEVO_TICKET.Enabled = True
                End Try

                'ABRIMOS UN NUEVO TICKET
                FRM_FACTURAS_DETALLE.Ficha(2, LID_LOCAL)
                LLENAR_GRID_TICKETS()
            End If


        End If


    End Sub

    ''' <summary>
    ''' The client is validated and saved before an existing ticket opens, so a failed validation
    ''' opens nothing. An empty grid exits inside the Try.
    ''' </summary>
    Private Sub GRID_TICKETS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_TICKETS.DoubleClick
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                Try
                    If Me.GRID_TICKETS.Rows.Count < 1 Then Exit Sub
                    FRM_FACTURAS_DETALLE.Ficha(1, Me.GRID_TICKETS.CurrentRow.Cells("ID").Value)
                    LLENAR_GRID_TICKETS()
                Catch ex As Exception
                    Exit Sub
                End Try
            End If
        End If
    End Sub

End Class
