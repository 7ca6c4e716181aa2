' Button handlers for a form editing a customer debt record in TBL_DEUDAS, all scoped to the
' logged-in user through LID_LOGIN. Every save path runs VALIDAR_CONTROLES and then GUARDAR before
' doing follow-up work. That work can be notifying the customer by SMS or email that the order
' arrived, creating a type-2 invoice ticket from the debt, registering a payment, or soft-deleting
' the debt. INT_ACCION decides whether the record is acted on in the database or the form just
' closes.
Option Strict Off
Option Explicit On

Partial Public Class FRM_IMPAGADOS_DETALLE_OPTICA
    Inherits System.Windows.Forms.Form


    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If VALIDAR_CONTROLES() Then
            If CHK_RECIBIDO.Checked Then
                Select Case INT_ACCION
                    Case 2 : ENVIAR_MENSAJE_RECIBIDO()
                    Case 1
                        ' Read before GUARDAR runs, so this is the flag stored before this save;
                        ' the notification is offered only when it was 0, meaning the received box
                        ' has just been ticked on an existing record.
                        Dim VARIOS As Long = LNG_SCALAR("SELECT RECIBIDO FROM TBL_DEUDAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                        If VARIOS = 0 Then ENVIAR_MENSAJE_RECIBIDO()
                End Select
            End If

            If GUARDAR() Then
                Dim SQL_STR_FACTURA As String = "SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND TIPO = 2 AND DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                ' A ticket is offered only when the debt is marked completed and no non-deleted
                ' type-2 invoice already points at it. `And` does not short-circuit, so the lookup
                ' query runs even when the box is unchecked.
                If CHK_COMPLETADO.Checked And LNG_SCALAR(SQL_STR_FACTURA, "", "") = 0 Then
                    If MsgBox("SE HA COMPLETADO EL PAGO DEL ENCARGO, ¿DESEA CREAR TICKET?", vbYesNo) = MsgBoxResult.Yes Then
                        If GUARDAR_FACTURA(2) Then
                            Dim FICHA_FACTURA As New FRM_FACTURAS_DETALLE
                            FICHA_FACTURA.RD_FACTURA.Enabled = False
                            FICHA_FACTURA.Ficha(1, LID_FACTURA)
                            ' The invoice form is disposed as soon as Ficha returns, and this form
                            ' closes only after a successful save; a failed GUARDAR leaves it
                            ' open.
                            FICHA_FACTURA.Dispose()
                            FICHA_FACTURA = Nothing
                        End If
                    End If
                End If
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub ENVIAR_MENSAJE_RECIBIDO()
        Dim STR_RECIBIDO As String = STR_SCALAR("SELECT MENSAJE_ENCARGO FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN, "", "")
        ' An empty template means no message is configured, so the user is not even asked.
        If STR_RECIBIDO = "" Then Exit Sub

        Dim LID_CLIENTE As Long = COMBO_FORMATO(CMB_CLIENTE)
        Dim STR_NOMBRE As String = STR_SCALAR("SELECT NOMBRE FROM TBL_CLIENTES WHERE ID = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        Dim pregunta As String = "¿DESEA ENVIAR UN MENSAJE A " & STR_NOMBRE & " INFORMÁNDOLE QUE YA SE HA RECIBIDO EL PEDIDO?"

        ' Sets the button captions for the MsgBox that follows; Yes is the first caption and No
        ' the second, and No does nothing.
        CustomMessageBox.PatchMsgBox(New String() {"Enviar SMS", "Cancelar"})
        Select Case MsgBox(pregunta, vbYesNo, "Enviar Notificacion")
            Case MsgBoxResult.Yes
                Select Case INT_TIPO_SMS
                    ' INT_TIPO_SMS values 0 to 2 go to SMS and 3 goes to email; any other value
                    ' sends nothing.
                    Case 0, 1, 2 : ENVIAR_MENSAJE_RECIBIDO_SMS(STR_RECIBIDO)
                    Case 3 : ENVIAR_MENSAJE_RECIBIDO_EMAIL(STR_RECIBIDO)
                End Select
            Case MsgBoxResult.No
        End Select
    End Sub

    Private Sub ENVIAR_MENSAJE_RECIBIDO_EMAIL(ByVal STR_RECIBIDO As String)
        If LNG_CREDITO = 0 And INT_TIPO_SMS = 1 Then MsgBox("DEBE DISPONER DE CREDITO SMS PARA REALIZAR EL ENVIO") : Exit Sub

        Dim LID_CLIENTE As Long = COMBO_FORMATO(CMB_CLIENTE)
        Dim STR_EMAIL As String = STR_SCALAR("SELECT EMAIL FROM TBL_CLIENTES WHERE ID = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        Dim STR_CONCEPTO As String = STR_SCALAR("SELECT CONCEPTO FROM TBL_DEUDAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        Dim STR_NOMBRE As String = STR_SCALAR("SELECT NOMBRE FROM TBL_CLIENTES WHERE ID = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "")

        ' Replace swaps every occurrence; the Contains test only skips the call. For example,
        ' "@CLIENTE: @DESCRIPCION" with name "N" and concept "GAFAS" becomes "N: GAFAS". An empty
        ' name or concept leaves the placeholder blank.
        If STR_RECIBIDO.Contains("@CLIENTE") Then STR_RECIBIDO = STR_RECIBIDO.Replace("@CLIENTE", STR_NOMBRE)
        If STR_RECIBIDO.Contains("@DESCRIPCION") Then STR_RECIBIDO = STR_RECIBIDO.Replace("@DESCRIPCION", STR_CONCEPTO)

        ' With no email on file the method ends silently, with no success or error message.
        If STR_EMAIL <> "" Then
            If ENVIAR_EMAIL(STR_EMAIL, "MATERIAL RECIBIDO", STR_RECIBIDO, "", "", False, True) Then
                MsgBox("EL MENSAJE SE HA ENVIADO CON EXITO")
            Else
                MsgBox("ERROR EN EL ENVIO, COSULTE EL HISTORICO PARA MAS DETALLES")
            End If
        End If
    End Sub

    Private Sub ENVIAR_MENSAJE_RECIBIDO_SMS(ByVal STR_RECIBIDO As String)
        If LNG_CREDITO = 0 And INT_TIPO_SMS = 1 Then MsgBox("DEBE DISPONER DE CREDITO SMS PARA REALIZAR EL ENVIO") : Exit Sub

        Dim LID_CLIENTE As Long = COMBO_FORMATO(CMB_CLIENTE)
        Dim STR_MOVIL As String = STR_SCALAR("SELECT MOVIL FROM TBL_CLIENTES WHERE ID = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        Dim STR_CONCEPTO As String = STR_SCALAR("SELECT CONCEPTO FROM TBL_DEUDAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        Dim STR_NOMBRE As String = STR_SCALAR("SELECT NOMBRE FROM TBL_CLIENTES WHERE ID = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "")

        If STR_RECIBIDO.Contains("@CLIENTE") Then STR_RECIBIDO = STR_RECIBIDO.Replace("@CLIENTE", STR_NOMBRE)
        If STR_RECIBIDO.Contains("@DESCRIPCION") Then STR_RECIBIDO = STR_RECIBIDO.Replace("@DESCRIPCION", STR_CONCEPTO)

        ' As with email, a client with no mobile number gets nothing and no message is shown.
        If STR_MOVIL <> "" Then
            If ENVIAR_SMS(STR_MOVIL, STR_RECIBIDO) Then
                MsgBox("EL MENSAJE SE HA ENVIADO CON EXITO")
            Else
                MsgBox("ERROR EN EL ENVIO, COSULTE EL HISTORICO PARA MAS DETALLES")
            End If
        End If
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim SQL_STR As String = ""
        Select Case INT_ACCION
            ' With INT_ACCION 2 the form just closes and nothing is written.
            Case 2 : Me.Dispose()
            Case 1
                ' Only Yes deletes; No and Cancel leave the record untouched.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    ' The debt is flagged ELIMINADO rather than removed, and then its TBL_GASTOS
                    ' rows, linked through IMPAGO, are flagged too. If the first update fails, the
                    ' second never runs. If the second fails, the debt stays flagged while the
                    ' form stays open.
                    SQL_STR = "UPDATE TBL_DEUDAS SET ELIMINADO = 1 WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If Not SQL_QUERY(SQL_STR, "", "") Then MsgBox("ERROR BORRANDO DEUDA", MsgBoxStyle.Exclamation) : Exit Sub

                    SQL_STR = "UPDATE TBL_GASTOS SET ELIMINADO = 1 WHERE IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If Not SQL_QUERY(SQL_STR, "", "") Then MsgBox("ERROR BORRANDO LOS MOVIMIENTOS ASOCIADOS A LA DEUDA", MsgBoxStyle.Exclamation) : Exit Sub

                    Me.Dispose()
                End If
        End Select
    End Sub

    Private Sub CMD_CLIENTE_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE_NUEVO.Click
        Dim LID_CLIENTE As Long = OBTENER_ID("TBL_CLIENTES", "ID")

        FRM_CLIENTES_DETALLE.Ficha(2, 0)
        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCION, True)
        ' The ID is taken before the client form opens and is selected after the combo is
        ' refilled. If no entry matches it, the combo text is empty and the selection falls back
        ' to LID_PRIMER_CLIENTE.
        CMB_CLIENTE.SelectedValue = LID_CLIENTE

        If CMB_CLIENTE.Text = "" Then CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
    End Sub

    Private Sub CMD_RECIBO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_RECIBO.Click
        If VALIDAR_CONTROLES() Then
            ' The cash drawer opens only when both settings read exactly 1, and it opens before
            ' the save, so it opens even if GUARDAR then fails.
            If LNG_FILTRO(STR_CAJON) = 1 And DBL_FILTRO(STR_TICKET_A4) = 1 Then
                RawPrinterHelper.OpenCashDrawer(STR_IMPRESORA)
            End If

            If GUARDAR() Then
                ' After the payment form for this debt closes, the grid is reloaded and the
                ' amounts on screen are written back. The result of GUARDAR_IMPORTES is not
                ' checked here.
                FRM_GASTOS_DETALLE.Ficha(2, LID_LOCAL, 0, False)
                LLENAR_GRID_COBROS(LID_LOCAL)
                GUARDAR_IMPORTES()
            End If
        End If
    End Sub

    Private Function GUARDAR_IMPORTES() As Boolean
        Dim SQL_STR As String = ""
        SQL_STR = " UPDATE TBL_DEUDAS SET "
        ' Each amount goes through SQL_FORMATO, and COMPLETADO through BOOL_FORMATO, before being
        ' concatenated. On failure the user is warned and False is returned.
        SQL_STR = SQL_STR & " IMPORTE = " & SQL_FORMATO(TXT_IMPORTE.Text, 2, 2)
        SQL_STR = SQL_STR & ","
        SQL_STR = SQL_STR & " PAGADO = " & SQL_FORMATO(TXT_PAGADO.Text, 2, 2)
        SQL_STR = SQL_STR & ","
        SQL_STR = SQL_STR & " PENDIENTE = " & SQL_FORMATO(TXT_PENDIENTE.Text, 2, 2)
        SQL_STR = SQL_STR & ","
        SQL_STR = SQL_STR & " COMPLETADO = " & BOOL_FORMATO(CHK_COMPLETADO.Checked)
        SQL_STR = SQL_STR & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        If Not SQL_QUERY(SQL_STR, "", "") Then MsgBox("ERROR ACTUALIZANDO LA DEUDA", MsgBoxStyle.Exclamation) : Return False
        Return True
    End Function

    Private Sub CMD_NUEVO_TICKET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO_TICKET.Click
        If Not VALIDAR_CONTROLES Then Exit Sub
        If Not GUARDAR() Then Exit Sub

        Dim sql_str As String = "SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0 AND TIPO = 2 AND DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        Dim LID_TICKET As Long = LNG_SCALAR(sql_str, "", "")
        ' A debt may hold only one live type-2 ticket. If one exists, its number is shown with a
        ' "T" prefix and nothing is created.
        If LID_TICKET > 0 Then
            Dim STR_NUMERO As String = STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LNG_SCALAR(sql_str, "", "") & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            MsgBox("YA SE HA CREADO EL TICKET T" & STR_NUMERO & " A PARTIR DE ESTA DEUDA")
            Exit Sub
        End If

        ' On success the new invoice is shown and this form closes. On failure the debt form stays
        ' open after the error message.
        If GUARDAR_FACTURA(2) Then
            Dim FICHA_FACTURA As New FRM_FACTURAS_DETALLE
            FICHA_FACTURA.RD_FACTURA.Enabled = False
            FICHA_FACTURA.Ficha(1, LID_FACTURA)
            FICHA_FACTURA.Dispose()
            FICHA_FACTURA = Nothing
            Me.Dispose()
        Else
            MsgBox("ERROR GUARDANDO EL TICKET A PARTIR DE LA DEUDA")
        End If
    End Sub

End Class
