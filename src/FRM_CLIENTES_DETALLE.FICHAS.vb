' Handles the client detail form's buttons and grids for this client's related records: debts,
' optometry, contact lenses, colour, exploration, measurements, skin, laser, appointments,
' history, SMS or email contact and points. Almost every handler that opens another form first
' calls VALIDAR_CONTROLES and then GUARDAR, so the client is checked and saved before anything
' opens. The button path calls a child form's Ficha with 2 and LID_LOCAL; the double-click path
' calls it with 1 and the selected row's ID. The matching grid is then reloaded with a query
' filtered by LID_LOCAL and LID_LOGIN. Shared state includes LID_LOCAL, LID_LOGIN, LID_ACTIVIDAD,
' INT_TIPO_SMS, DT_CLIENTES and LID_PUNTOS.
Imports ZALVORIO.MOD_VARIABLES
Imports ZALVORIO.MOD_OPERACIONES
Imports ZALVORIO.MOD_ACCESO_DATOS
Imports ZALVORIO.MOD_PANTALLAS

Partial Public Class FRM_CLIENTES_DETALLE
    Inherits System.Windows.Forms.Form

#Region "DEUDAS"
    Private Sub CMD_NUEVA_DEUDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVA_DEUDA.Click
        ' Validation comes before saving, and if either returns False the handler stops, so no
        ' debt form opens for an unsaved client.
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        ' The button is disabled during the remote call so it cannot be clicked again; the Finally
        ' block turns it back on whether or not the call succeeds.
        CMD_NUEVA_DEUDA.Enabled = False

        ' Reloads the logged-in user's whole client list, sorted by NOM, into the shared
        ' DT_CLIENTES before the debt form opens.
        Dim STR_SQL As String = "SELECT * FROM CS_CLIENTES WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY NOM"

        Try
            ' The service URL is built from STR_SERVIDOR plus "/Services.asmx", and each query
            ' sends STR_TOKEN and STR_BD.
            Dim DB_SERVICE As New SoldaVioWs.Services
            DB_SERVICE.Url = STR_SERVIDOR & "/Services.asmx"
            DT_CLIENTES = DB_SERVICE.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)

        Catch ex As Exception
            ' A failed reload ends the handler without a message, so the debt form does not open;
            ' Finally still runs first.
            Exit Sub
        Finally
            CMD_NUEVA_DEUDA.Enabled = True
        End Try

        ' LID_ACTIVIDAD 3 opens the optics variant of the debt form, and any other value opens the
        ' generic one.
        Select Case LID_ACTIVIDAD
            Case 3
                FRM_IMPAGADOS_DETALLE_OPTICA.Ficha(2, LID_LOCAL)
            Case Else
                FRM_IMPAGADOS_DETALLE.Ficha(2, LID_LOCAL)
        End Select

        ' Both the debts grid and the tickets grid are reloaded once Ficha returns.
        LLENAR_GRID_DEUDAS()
        LLENAR_GRID_TICKETS()
    End Sub
    Private Sub GRID_DEUDAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_DEUDAS.DoubleClick
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        Try
            ' If the grid is empty there is no current row to read. Any other exception inside the
            ' Try is swallowed and nothing is shown.
            If GRID_DEUDAS.Rows.Count < 1 Then Exit Sub

            Select Case LID_ACTIVIDAD
                Case 3
                    ' Unlike the other sections, this call passes only mode 1 and the debt's own
                    ' ID from the "ID" cell, not the client id.
                    FRM_IMPAGADOS_DETALLE_OPTICA.Ficha(1, GRID_DEUDAS.CurrentRow.Cells("ID").Value)
                Case Else
                    FRM_IMPAGADOS_DETALLE.Ficha(1, GRID_DEUDAS.CurrentRow.Cells("ID").Value)
            End Select


            LLENAR_GRID_DEUDAS()
            LLENAR_GRID_TICKETS()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
#End Region


#Region "OPTOMETRIA"
    Private Sub CMD_OPTOMETRIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_OPTOMETRIA.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        FRM_CLIENTES_OPTOMETRIA.Ficha(2, LID_LOCAL)
        ' Optometry rows are sorted by FECHA DESC (newest first), while the colour, exploration,
        ' measurement, skin and laser grids sort ascending.
        LLENAR_GRID(GRID_OPTOMETRIA, "SELECT * FROM CS_CLIENTES_OPTOMETRIA WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA DESC")
    End Sub
    Private Sub GRID_OPTOMETRIA_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_OPTOMETRIA.DoubleClick
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        Try
            If GRID_OPTOMETRIA.Rows.Count < 1 Then Exit Sub
            ' The three-argument form passes the client id and the selected record's ID together.
            FRM_CLIENTES_OPTOMETRIA.Ficha(1, LID_LOCAL, GRID_OPTOMETRIA.CurrentRow.Cells("ID").Value)
            LLENAR_GRID(GRID_OPTOMETRIA, "SELECT * FROM CS_CLIENTES_OPTOMETRIA WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA DESC")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
#End Region

#Region "LENTILLAS"
    Private Sub CMD_LENTILLAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_LENTILLAS.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        FRM_CLIENTES_LENTILLAS.Ficha(2, LID_LOCAL)
        ' Contact-lens records come from CS_CLIENTES_CONTACTOLOGIA and are sorted newest first,
        ' like optometry.
        LLENAR_GRID(GRID_LENTILLAS, "SELECT * FROM CS_CLIENTES_CONTACTOLOGIA WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA DESC")
    End Sub
    Private Sub GRID_LENTILLAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_LENTILLAS.DoubleClick
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        Try
            If GRID_LENTILLAS.Rows.Count < 1 Then Exit Sub

            FRM_CLIENTES_LENTILLAS.Ficha(1, LID_LOCAL, GRID_LENTILLAS.CurrentRow.Cells("ID").Value)
            LLENAR_GRID(GRID_LENTILLAS, "SELECT * FROM CS_CLIENTES_CONTACTOLOGIA WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA DESC")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
#End Region

#Region "COLOR"
    Private Sub CMD_COLOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_COLOR.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        FRM_CLIENTES_COLOR.Ficha(2, LID_LOCAL)
        ' Colour records are listed oldest first (FECHA ascending).
        LLENAR_GRID(GRID_COLOR, "SELECT * FROM CS_CLIENTES_COLOR WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA")
    End Sub
    Private Sub GRID_COLOR_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_COLOR.DoubleClick
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        Try
            If GRID_COLOR.Rows.Count < 1 Then Exit Sub

            ' If the grid reload after the form fails, the exception is swallowed and the old rows
            ' stay visible.
            FRM_CLIENTES_COLOR.Ficha(1, LID_LOCAL, GRID_COLOR.CurrentRow.Cells("ID").Value)
            LLENAR_GRID(GRID_COLOR, "SELECT * FROM CS_CLIENTES_COLOR WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
#End Region

#Region "EXPLORACION"
    Private Sub CMD_EXPLORACION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_EXPLORACION.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        ' Exploration follows the same save, open and reload order as the other record sections.
        FRM_CLIENTES_EXPLORACION.Ficha(2, LID_LOCAL)
        LLENAR_GRID(GRID_EXPLORACION, "SELECT * FROM CS_CLIENTES_EXPLORACION WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA")
    End Sub
    Private Sub GRID_EXPLORACION_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_EXPLORACION.DoubleClick
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        Try
            If GRID_EXPLORACION.Rows.Count < 1 Then Exit Sub

            FRM_CLIENTES_EXPLORACION.Ficha(1, LID_LOCAL, GRID_EXPLORACION.CurrentRow.Cells("ID").Value)
            LLENAR_GRID(GRID_EXPLORACION, "SELECT * FROM CS_CLIENTES_EXPLORACION WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA")
        Catch ex As Exception
            Exit Sub
        End Try


    End Sub
#End Region

#Region "MEDIDAS"
    Private Sub CMD_MEDIDAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_MEDIDAS.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        ' Measurements are reloaded with the same client and user filter after the form call.
        FRM_CLIENTES_MEDIDAS.Ficha(2, LID_LOCAL)
        LLENAR_GRID(GRID_MEDIDAS, "SELECT * FROM CS_CLIENTES_MEDIDAS WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA")
    End Sub
    Private Sub GRID_MEDIDAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_MEDIDAS.DoubleClick
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        Try
            If GRID_MEDIDAS.Rows.Count < 1 Then Exit Sub

            FRM_CLIENTES_MEDIDAS.Ficha(1, LID_LOCAL, GRID_MEDIDAS.CurrentRow.Cells("ID").Value)
            LLENAR_GRID(GRID_MEDIDAS, "SELECT * FROM CS_CLIENTES_MEDIDAS WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA")
        Catch ex As Exception
            Exit Sub
        End Try


    End Sub
#End Region

#Region "PIEL"
    Private Sub CMD_PIEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PIEL.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        ' Skin records use CS_CLIENTES_PIEL with ascending date order.
        FRM_CLIENTES_PIEL.Ficha(2, LID_LOCAL)
        LLENAR_GRID(GRID_PIEL, "SELECT * FROM CS_CLIENTES_PIEL WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA")
    End Sub
    Private Sub GRID_PIEL_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_PIEL.DoubleClick
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        Try
            If GRID_PIEL.Rows.Count < 1 Then Exit Sub

            FRM_CLIENTES_PIEL.Ficha(1, LID_LOCAL, GRID_PIEL.CurrentRow.Cells("ID").Value)
            LLENAR_GRID(GRID_PIEL, "SELECT * FROM CS_CLIENTES_PIEL WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA")
        Catch ex As Exception
            Exit Sub
        End Try


    End Sub
#End Region

#Region "LASER"
    Private Sub CMD_LASER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_LASER.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        ' Laser records use CS_CLIENTES_LASER with ascending date order.
        FRM_CLIENTES_LASER.Ficha(2, LID_LOCAL)
        LLENAR_GRID(GRID_LASER, "SELECT * FROM CS_CLIENTES_LASER WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA")
    End Sub
    Private Sub GRID_LASER_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_LASER.DoubleClick
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        Try
            If GRID_LASER.Rows.Count < 1 Then Exit Sub

            FRM_CLIENTES_LASER.Ficha(1, LID_LOCAL, GRID_LASER.CurrentRow.Cells("ID").Value)
            LLENAR_GRID(GRID_LASER, "SELECT * FROM CS_CLIENTES_LASER WHERE ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
#End Region

#Region "CITA"
    Private Sub CMD_CITA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CITA.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub

        ' Opens the appointment detail form with a fixed "10:00" start and this client's id in the
        ' sixth argument.
        FRM_DIETARIO_DETALLE.Ficha(2, 0, Nothing, "10:00", 1, LID_LOCAL, 0, True)
        ' INT_ACCION is set only on this path; viewing appointments leaves it unchanged.
        INT_ACCION = 1
    End Sub
    Private Sub CMD_VER_CITA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VER_CITA.Click
        'SE VA A VER EN PRIMER LUGAR Y SOLO SI SE SOLICITA MODIFICACION SE PODRA REALIZAR EDICION.
        Dim STR_SQL As String = ""

        STR_SQL += " SELECT A.ID, "
        ' The DATEPART(dw) numbers depend on the SQL Server DATEFIRST setting. This mapping reads
        ' 1 as LUNES and 7 as DOMINGO, which matches only a Monday-first setting.
        STR_SQL += " CASE WHEN DATEPART(dw,FECHA)=" & 7 & " THEN'DOMINGO' ELSE "
        STR_SQL += " CASE WHEN DATEPART(dw,FECHA)=" & 1 & " THEN 'LUNES' ELSE "
        STR_SQL += " CASE WHEN DATEPART(dw,FECHA)=" & 2 & " THEN 'MARTES' ELSE "
        STR_SQL += " CASE WHEN DATEPART(dw,FECHA)=" & 3 & " THEN 'MIERCOLES' ELSE "
        STR_SQL += " CASE WHEN DATEPART(dw,FECHA)=" & 4 & " THEN 'JUEVES' ELSE "
        STR_SQL += " CASE WHEN DATEPART(dw,FECHA)=" & 5 & " THEN 'VIERNES' ELSE "
        ' Seven nested CASE expressions need the seven ENDs closed here. A dw value outside 1–7
        ' would give NULL for DIA.
        STR_SQL += " CASE WHEN DATEPART(dw,FECHA)=" & 6 & " THEN'SABADO' END END END END END END END AS DIA, "

        ' Pads hour and minute to two digits. For example, 9:05 gives '00'+'9' = '009', RIGHT 2
        ' gives '09', and the result is '09:05'.
        STR_SQL += " A.FECHA, RIGHT('00' + CAST(DATEPART(hh,A.HORA) AS NVARCHAR),2) + ':' + RIGHT('00' + CAST(DATEPART(n,A.HORA) AS NVARCHAR),2) AS HORA, "
        STR_SQL += " A.DESCRIPCION, A.TIEMPO, A.EMPLEADO, A.AVISO "

        STR_SQL += " FROM TBL_DIETARIO A "

        ' ELIMINADO = 0 hides appointments that were deleted through the Cancel branch below.
        STR_SQL += " WHERE A.CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " AND A.ELIMINADO = 0"

        STR_SQL += " ORDER BY FECHA ASC "

        FRM_SELECCION.FICHA(STR_SQL, "VER CITAS")

        ' An ID_BUSCADO of zero or less means no appointment was chosen, so nothing more happens.
        If FRM_SELECCION.ID_BUSCADO > 0 Then
            ' The Yes, No and Cancel branches below handle, in that order, the three captions
            ' passed here.
            CustomMessageBox.PatchMsgBox("Ver dietario", "Editar cita", "Eliminar cita")
            Select Case MsgBox("¿Que desea hacer con la cita seleccionada?", MsgBoxStyle.YesNoCancel, "Cita")
                Case MsgBoxResult.Yes
                    'CONSULTAMOS FECHA CIT PARA DEVOLVERLAS
                    Dim DTM_FECHA As String = STR_SCALAR("SELECT FECHA FROM TBL_DIETARIO WHERE ID = " & FRM_SELECCION.ID_BUSCADO & " AND ID_USUARIO = " & LID_LOGIN)
                    Dim STR_HORA As String = STR_SCALAR("SELECT RIGHT('00' + CAST(DATEPART(hh,HORA) AS NVARCHAR),2) + ':' + RIGHT('00' + CAST(DATEPART(n,HORA) AS NVARCHAR),2) FROM TBL_DIETARIO WHERE ID = " & FRM_SELECCION.ID_BUSCADO & " AND ID_USUARIO = " & LID_LOGIN)

                    FRM_DIETARIO.Ficha(DTM_FECHA, STR_HORA, True)
                Case MsgBoxResult.No
                    ' A new FRM_DIETARIO_DETALLE instance is created here, whereas CMD_CITA uses
                    ' the default instance. The client argument is 0 because the appointment ID
                    ' identifies the record.
                    Dim FRM_AUX As New FRM_DIETARIO_DETALLE
                    FRM_AUX.Ficha(1, FRM_SELECCION.ID_BUSCADO, Nothing, "10:00", 1, 0, 0, True)
                Case MsgBoxResult.Cancel
                    ' A second confirmation is needed before deleting; answering No ends the
                    ' handler.
                    If MsgBox("¿Desea eliminar la cita del dietario?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                    ' The delete only sets ELIMINADO = 1, so the row stays in TBL_DIETARIO but
                    ' drops out of the list query above.
                    STR_SQL = "UPDATE TBL_DIETARIO SET ELIMINADO = 1 WHERE ID = " & FRM_SELECCION.ID_BUSCADO & " AND ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(STR_SQL) = False Then MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
            End Select
        End If
    End Sub

#End Region

#Region "HISTORIAL"
    Private Sub CMD_HISTORIAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_HISTORIAL.Click
        Dim STR_SQL As String = ""

        STR_SQL += " SELECT * FROM ( "
        ' The first branch lists ticket lines from invoices with TIPO 2 whose DEUDA is NULL or 0,
        ' tagged 'TICKET'.
        STR_SQL += " SELECT A.ID, A.ID_USUARIO, A.CLIENTE AS ID_CLIENTE, A.FECHA, B.CANTIDAD, B.COD_REFERENCIA AS CODIGO, B.DESCRIPCION, B.PRECIO, B.EMPLEADO, 'TICKET' AS TIPO "
        STR_SQL += " FROM TBL_FACTURAS_CABECERAS AS A "
        STR_SQL += " LEFT JOIN TBL_FACTURAS_LINEAS AS B ON A.ID = B.ID_FACTURA AND A.ID_USUARIO = B.ID_USUARIO "
        ' Because B.ELIMINADO is tested in WHERE, invoice headers with no matching lines are
        ' dropped despite the LEFT JOIN.
        STR_SQL += " WHERE A.ELIMINADO = 0 AND B.ELIMINADO = 0 AND A.TIPO = 2 AND ISNULL(A.DEUDA,0) = 0 "
        STR_SQL += " UNION ALL "
        ' UNION ALL takes column names from the first SELECT, so FECHA_IMPAGO appears as FECHA and
        ' each column must match the first branch by position.
        STR_SQL += " SELECT A.ID, A.ID_USUARIO, A.ID_CLIENTE, A.FECHA_IMPAGO, B.CANTIDAD, B.COD_REFERENCIA, B.DESCRIPCION, B.PRECIO, B.EMPLEADO, 'IMPAGO' "
        STR_SQL += " FROM TBL_DEUDAS AS A "
        STR_SQL += " LEFT JOIN TBL_DEUDAS_LINEAS AS B ON A.ID = B.ID_DEUDA AND A.ID_USUARIO = B.ID_USUARIO "
        STR_SQL += " WHERE A.ELIMINADO = 0 AND B.ELIMINADO = 0 "
        STR_SQL += " ) AS A "

        ' The client and user filter is applied once to the combined result, so it covers both
        ' tickets and debts.
        STR_SQL += " WHERE A.ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        ' Tickets and unpaid items are mixed into one list, newest first.
        STR_SQL += " ORDER BY A.FECHA DESC "

        FRM_SELECCION.FICHA(STR_SQL, "HISTORIAL DE REFERENCIAS")
    End Sub
#End Region

#Region "CONTACTO"
    Private Sub CMD_ENVIAR_SMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ENVIAR_SMS.Click
        ' INT_TIPO_SMS 0, 1 and 2 check the mobile number and 3 checks the email. Any other value
        ' skips checking here and sends nothing below.
        Select Case INT_TIPO_SMS
            Case 0, 1, 2
                If TXT_SMS.Text.Trim = "" Then
                    MsgBox("DEBE INFORMAR DEL TELEFONO MOVIL DEL CLIENTE PARA ENVIAR UN SMS")
                    TXT_SMS.Focus()
                    Exit Sub
                End If
                ' A trimmed number shorter than 9 characters is rejected; there is no upper limit
                ' or digit check.
                If TXT_SMS.Text.Trim.Length < 9 Then
                    MsgBox("DEBE INTRODUCIR UN NUMERO DE TELEFONO MOVIL VALIDO PARA ENVIAR UN SMS")
                    TXT_SMS.Focus()
                    Exit Sub
                End If
            Case 3
                If TXT_EMAIL.Text.Trim = "" Then
                    MsgBox("DEBE INFORMAR DE LA DIRECCION DE CORREO ELECTRONICO DEL CLIENTE PARA MANDAR UN EMAIL")
                    TXT_EMAIL.Focus()
                    Exit Sub
                End If
                If COMPROBAR_MAIL(TXT_EMAIL.Text) = False Then
                    MsgBox("DEBE INTRODUCIR UNA DIRECCION DE CORREO ELECTRONICO VALIDA PARA ENVIAR UN EMAIL")
                    TXT_EMAIL.Focus()
                    Exit Sub
                End If
        End Select

        ' Sending runs only after the matching check above has passed.
        Select Case INT_TIPO_SMS
            Case 0, 1, 2
                FRM_AUX_SMS.FICHA(TXT_SMS.Text)
            Case 3
                FRM_AUX_EMAIL.FICHA(TXT_EMAIL.Text)
        End Select


    End Sub
#End Region

    ''' <summary>
    ''' Turns every points control, including the redeem button, on or off together.
    ''' </summary>
    Private Sub ACTIVAR_PUNTOS(ByVal BLN_ACTIVADO As Boolean)
        DTP_FECHA_PUNTOS.Enabled = BLN_ACTIVADO
        TXT_TOTAL_PUNTOS.Enabled = BLN_ACTIVADO
        GRID_PUNTOS.Enabled = BLN_ACTIVADO
        DTP_FECHA_CANJEAR.Enabled = BLN_ACTIVADO
        TXT_PUNTOS.Enabled = BLN_ACTIVADO
        CMD_CANJEAR.Enabled = BLN_ACTIVADO
    End Sub
    ''' <summary>
    ''' Fills the points grid and the available total for client LID, counting only rows dated
    ''' within the validity window.
    ''' </summary>
    Private Sub CARGAR_GRID_PUNTOS(ByVal LID As Long)
        Dim STR_SQL As String = ""
        ' Goes back LNG_VALIDEZ days from today. For example, LNG_VALIDEZ = 30 gives a cutoff 30
        ' days ago, and rows dated on or after it are kept.
        Dim LNG_VALIDO As Date = DateAdd(DateInterval.Day, LNG_VALIDEZ * -1, Today)

        STR_SQL = "SELECT ID, FECHA, PUNTOS, USADOS, CANJEO AS CJO "
        STR_SQL += " FROM CS_CLIENTES_PUNTOS WHERE ID_CLIENTE = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        STR_SQL += " AND FECHA >= " & SQL_FORMATO(LNG_VALIDO.ToShortDateString, 1, 2)
        STR_SQL += " ORDER BY ID DESC"

        LLENAR_GRID(GRID_PUNTOS, STR_SQL)
        GRID_PUNTOS.DefaultCellStyle.ForeColor = Color.Black

        ' The total adds only rows with CANJEO = 0 inside the same window, while the grid also
        ' shows redeemed rows.
        STR_SQL = "SELECT SUM(TOTAL) FROM CS_CLIENTES_PUNTOS WHERE CANJEO = 0 AND ID_CLIENTE = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        STR_SQL += " AND FECHA >= " & SQL_FORMATO(LNG_VALIDO.ToShortDateString, 1, 2)

        ' The sum is kept in LID_PUNTOS so other code in the form can read the available balance.
        LID_PUNTOS = LNG_SCALAR(STR_SQL)
        TXT_TOTAL_PUNTOS.Text = STR_FORMATO(LID_PUNTOS.ToString, 7, 2)

        ' The redeem date is reset to today on every reload.
        DTP_FECHA_CANJEAR.Value = Today

    End Sub
End Class
