''' <summary>
''' Payment dialog that takes a ticket's amount, lets the cashier split it over five payment fields
''' numbered 1 to 5 (METALICO, TARJETA, VALE, BANCO, PAYPAL), and stores one TBL_COBROS row per type
''' used. Ficha must be called to open it: it sets the mode, resets the outcome, fills the fields
''' and blocks in ShowDialog until the form closes, after which the caller reads RESULTADO and
''' FPAGO. Typing or the on-screen keypad edits a payment field, and each edit reruns
''' CALCULAR_CAMBIO against DBL_IMPORTE. Continuar compares the paid total with the amount and then
''' saves through GUARDAR_COBRO, records the unpaid remainder in TBL_GASTOS, or refuses. It may also
''' print a store voucher.
''' </summary>
Public Class FRM_COBROS
    ''' <summary>
    ''' Mode chosen by Ficha. 2 takes payment for a new ticket with the amount passed in, and 1
    ''' edits the payments already stored for invoice LID_TICKET. Any other value makes Continuar
    ''' close without saving.
    ''' </summary>
    Private INT_ACCION As Integer = 0
    ''' <summary>
    ''' Invoice id the payments are stored under. In mode 2 it is replaced at Continuar by the id
    ''' OBTENER_ID returns for TBL_FACTURAS_CABECERAS.
    ''' </summary>
    Private LID_TICKET As Long = 0
    ''' <summary>
    ''' Amount to be paid. The change and the unpaid difference are both measured against it, and a
    ''' zero blocks Continuar.
    ''' </summary>
    Private DBL_IMPORTE As Double = 0
    ''' <summary>
    ''' Outcome read by the caller after ShowDialog returns: 0 when nothing was saved, 1 when the
    ''' payments were stored, and 2 when the unpaid remainder was recorded as a debt.
    ''' </summary>
    Private LID_RESULTADO As Long = 0
    ''' <summary>
    ''' Payment field (1 to 5) that the keypad writes into. It is set when a field loses focus, so
    ''' it names the field the cashier was last in. While it is 0 the keypad appends nothing.
    ''' </summary>
    Private LID_FOCUSED As Long = 0
    ''' <summary>
    ''' Payment type reported to the caller. GUARDAR_COBRO sets it to the last type for which it ran
    ''' a statement, and it stays 1 when none ran.
    ''' </summary>
    Private LID_FPAGO As Long = 1
    Public ReadOnly Property RESULTADO() As Long
        Get
            Return LID_RESULTADO
        End Get
    End Property
    Public ReadOnly Property FPAGO() As Long
        Get
            Return LID_FPAGO
        End Get
    End Property
    ''' <summary>
    ''' Resets the outcome before each showing, so a reused form never reports an earlier result. In
    ''' mode 2 IMPORTE is used as given. In mode 1 a zero IMPORTE makes CARGAR look the total up.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0, Optional ByVal IMPORTE As Double = 0)
        INT_ACCION = sACCION
        LID_TICKET = LID
        DBL_IMPORTE = IMPORTE
        LID_RESULTADO = 0
        LID_FPAGO = 1
        LIMPIAR()

        Select Case sACCION
            Case 2
                ' Mode 2 only displays the amount; the payment fields stay empty after LIMPIAR.
                TXT_IMPORTE.Text = STR_FORMATO(Me.DBL_IMPORTE.ToString, 3, 2)
            Case 1
                ' Loads the amount and the stored payments for invoice LID. A read failure inside
                ' CARGAR sets the mode to 0.
                CARGAR(LID)
                CMD_VALE_COMPRA.Enabled = True
        End Select

        ' Modal: Ficha returns only after Salir or Continuar closes the form.
        Me.ShowDialog()

    End Sub
    ''' <summary>
    ''' Empties the five payment fields and the change field, then places the cursor in the cash
    ''' field.
    ''' </summary>
    Private Sub LIMPIAR()
        Me.TXT_METALICO.Text = ""
        Me.TXT_TARJETA.Text = ""
        Me.TXT_VALE.Text = ""
        Me.TXT_BANCO.Text = ""
        Me.TXT_PAYPAL.Text = ""
        Me.TXT_CAMBIO.Text = ""
        Me.TXT_METALICO.Select()
        Me.TXT_METALICO.Focus()
    End Sub
    Private Sub CARGAR(ByVal LID As Long)

        Dim STR_SQL As String = ""
        ' The total is fetched only when the caller passed no amount. DBL_FILTRO converts the
        ' returned text into the amount.
        If DBL_IMPORTE = 0 Then
            Dim STR_TOTAL As String = STR_SCALAR("SELECT TOTAL FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            DBL_IMPORTE = DBL_FILTRO(STR_TOTAL)
        End If
        Me.TXT_IMPORTE.Text = STR_FORMATO(DBL_IMPORTE.ToString, 3, 2)


        ' Reads every stored payment row of the invoice for the logged-in user. If a type appears
        ' twice, the later row overwrites the field.
        STR_SQL = "SELECT * FROM TBL_COBROS" _
        & " WHERE ID_FACTURA = " & LID & " AND ID_USUARIO = " & LID_LOGIN

        ' A failure while reading leaves the fields as far as they were filled; it is shown to the
        ' cashier and Continuar then closes without saving.
        Try

            Dim WS_Servicio As New SoldaVioWs.Services()
            WS_Servicio.Url = STR_SERVIDOR & "/Services.asmx"


            ' Data comes through the Services.asmx web service at STR_SERVIDOR, which is given the
            ' session token and the database name.
            Dim DTT_TABLA As DataTable = WS_Servicio.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTB_TABLA As DataTableReader = DTT_TABLA.CreateDataReader()

            Do While DTB_TABLA.Read()
                ' FPAGO selects the field to fill. Only the cash row also fills the change field,
                ' and types outside 1 to 5 are ignored.
                Select Case LNG_FILTRO(DTB_TABLA("FPAGO").ToString.Trim)
                    Case 1
                        Me.TXT_CAMBIO.Text = STR_FORMATO(DTB_TABLA("CAMBIO").ToString.Trim, 2, 2)
                        Me.TXT_METALICO.Text = STR_FORMATO(DTB_TABLA("COBRADO").ToString.Trim, 2, 2)
                    Case 2
                        Me.TXT_TARJETA.Text = STR_FORMATO(DTB_TABLA("COBRADO").ToString.Trim, 2, 2)
                    Case 3
                        Me.TXT_VALE.Text = STR_FORMATO(DTB_TABLA("COBRADO").ToString.Trim, 2, 2)
                    Case 4
                        Me.TXT_BANCO.Text = STR_FORMATO(DTB_TABLA("COBRADO").ToString.Trim, 2, 2)
                    Case 5
                        Me.TXT_PAYPAL.Text = STR_FORMATO(DTB_TABLA("COBRADO").ToString.Trim, 2, 2)
                End Select
            Loop
            ' The change is recomputed from the loaded amounts, which replaces the CAMBIO value
            ' just read from the cash row.
            CALCULAR_CAMBIO()

            DTB_TABLA.Close()
            WS_Servicio.Dispose()
            WS_Servicio = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
            INT_ACCION = 0
        End Try

        Return

    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Salir always reports 0; in mode 1 the stored payments stay as they were.
        LID_RESULTADO = 0
        Me.Close()
    End Sub

    Private Sub CMD_CONTINUAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CONTINUAR.Click

        ' While the amount is zero nothing is saved and the form stays open.
        If (VALIDAR_CONTROLES()) Then

            ' Sum of the five payment fields as DBL_FILTRO reads them.
            Dim DBL_TOTAL_MEDIOS_PAGOS As Double = DBL_FILTRO(TXT_METALICO.Text) + DBL_FILTRO(TXT_TARJETA.Text) + DBL_FILTRO(TXT_VALE.Text) + DBL_FILTRO(TXT_BANCO.Text) + DBL_FILTRO(TXT_PAYPAL.Text)

            ' Rounded to cents, so a tiny residue from adding doubles does not count as a debt.
            ' For example, amount 30 with 25 paid gives 5, which is unpaid. A negative value means
            ' overpayment and is accepted.
            Dim DBL_DIFERENCIA_PAGOS As Double = Math.Round(DBL_IMPORTE - DBL_TOTAL_MEDIOS_PAGOS, 2)
            Select Case INT_ACCION
                Case 2

                    ' A positive remainder in mode 2 asks whether to leave it unpaid. The two
                    ' button captions are patched before the box is shown.
                    If (DBL_DIFERENCIA_PAGOS > 0) Then
                        Dim STR_MSG As String = "VAN A QUEDAR " & STR_FORMATO(DBL_DIFERENCIA_PAGOS, 3, 2) & " IMPAGADOS. ¿DESEA CONTINUAR?"
                        CustomMessageBox.PatchMsgBox(New String() {"Salir", "Crear impago"})
                        Select Case MsgBox(STR_MSG, vbYesNo, "IMPAGO")
                            ' The first answer leaves the form open with nothing saved, so the
                            ' amounts can be corrected.
                            Case vbYes

                                Exit Sub
                            Case vbNo

                                ' One debt id from OBTENER_ID links all the expense rows written
                                ' below through their IMPAGO column.
                                Dim LID_DEUDA As Long = OBTENER_ID("TBL_DEUDAS", "ID")
                                Dim STR_INSERT_GASTO As String = ""

                                ' Writes one TBL_GASTOS row per payment field holding more than
                                ' zero, with FPAGO set to that field's number. The change read for
                                ' type 1 is not stored.
                                For i As Integer = 1 To 5

                                    Dim DBL_CAM As Double = 0
                                    Dim DBL_COB As Double = 0

                                    Select Case i
                                        Case 1
                                            DBL_COB = DBL_FILTRO(TXT_METALICO.Text)
                                            DBL_CAM = DBL_FILTRO(TXT_CAMBIO.Text)
                                        Case 2
                                            DBL_COB = DBL_FILTRO(TXT_TARJETA.Text)
                                        Case 3
                                            DBL_COB = DBL_FILTRO(TXT_VALE.Text)
                                        Case 4
                                            DBL_COB = DBL_FILTRO(TXT_BANCO.Text)
                                        Case 5
                                            DBL_COB = DBL_FILTRO(TXT_PAYPAL.Text)
                                    End Select

                                    If (DBL_COB > 0) Then

                                        ' The client comes from the main form's client combo and
                                        ' its name is looked up on every pass. Quotes in the name
                                        ' are doubled to keep the SQL literal intact.
                                        Dim LID_CLIENTE As Long = CLng(COMBO_FORMATO(My.Forms.FRM_PRINCIPAL.CMB_CLIENTE))
                                        Dim STR_NOM As String = STR_SCALAR("SELECT NOM FROM CS_CLIENTES WHERE ID = " & LID_CLIENTE, "", "")
                                        STR_INSERT_GASTO = "INSERT INTO TBL_GASTOS(ID_USUARIO, FECHA, TIPO, FPAGO, IMPORTE, DESCRIPCION, IMPAGO, ELIMINADO) "
                                        STR_INSERT_GASTO = STR_INSERT_GASTO & " VALUES ( " & LID_LOGIN & ","
                                        STR_INSERT_GASTO = STR_INSERT_GASTO & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ",1," & i & ","
                                        STR_INSERT_GASTO = STR_INSERT_GASTO & SQL_FORMATO(DBL_COB.ToString, 2, 2)
                                        STR_INSERT_GASTO = STR_INSERT_GASTO & ",'IMPORTE A CUENTA: " & Replace(STR_NOM, "'", "''") & "'," & LID_DEUDA & ",0)"

                                        ' A failed insert is only reported. The loop continues and
                                        ' the result is still 2.
                                        If (Not SQL_QUERY(STR_INSERT_GASTO, "", "")) Then
                                            MsgBox("ERROR INSERTANDO COBRO")
                                        End If
                                    End If
                                Next
                                ' This branch writes no TBL_COBROS rows.
                                LID_RESULTADO = 2
                        End Select
                    Else

                        ' Full payment or overpayment in mode 2: a new invoice id is taken first,
                        ' and the payments are saved under it.
                        LID_TICKET = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")

                        If (GUARDAR_COBRO(LID_TICKET)) Then
                            ' Paying more by voucher than the amount prints a voucher for the
                            ' change. For example, amount 20 paid with a voucher of 30 prints one
                            ' for 10.
                            If (DBL_FILTRO(TXT_VALE.Text) > DBL_FILTRO(TXT_IMPORTE.Text)) Then
                                IMPRIME_VALE_COMPRA()
                            End If
                            LID_RESULTADO = 1
                        End If
                    End If

                Case 1

                    ' Edits in mode 1 must cover the full amount; there is no debt option here.
                    If (DBL_DIFERENCIA_PAGOS > 0) Then
                        MsgBox("NO PUEDE QUEDAR IMPORTE IMPAGADO")
                        Exit Sub
                    Else
                        If (GUARDAR_COBRO(LID_TICKET)) Then
                            LID_RESULTADO = 1
                        End If
                    End If
            End Select
            ' The form closes on every path that did not exit early. RESULTADO stays 0 when
            ' GUARDAR_COBRO failed.
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Only the amount is checked; the payment fields are not validated here.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean

        If (Me.DBL_IMPORTE = 0) Then
            MsgBox("DEBE INTRODUCIR UN IMPORTE... ", vbExclamation)
            TXT_METALICO.Focus()
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Brings TBL_COBROS in line with the five fields for one invoice, one type at a time. A
    ''' positive field with no row is inserted, a stored row whose field is now zero is deleted, and
    ''' any other stored row is updated. The function returns False at the first failed statement,
    ''' and types already written stay written.
    ''' </summary>
    Private Function GUARDAR_COBRO(ByVal LID_FACTURA As Long) As Boolean
        For I As Integer = 1 To 5

            Dim DBL_CAMBIO As Double = 0
            Dim DBL_COBRADO As Double = 0
            Dim STR_SQL As String = ""

            Select Case I
                Case 1

                    DBL_COBRADO = DBL_FILTRO(TXT_METALICO.Text)
                    ' Only cash stores a change; the other types keep CAMBIO at 0, even though the
                    ' change field reflects all five.
                    DBL_CAMBIO = DBL_FILTRO(TXT_CAMBIO.Text)

                Case 2

                    DBL_COBRADO = DBL_FILTRO(TXT_TARJETA.Text)

                Case 3

                    DBL_COBRADO = DBL_FILTRO(TXT_VALE.Text)

                Case 4

                    DBL_COBRADO = DBL_FILTRO(TXT_BANCO.Text)

                Case 5

                    DBL_COBRADO = DBL_FILTRO(TXT_PAYPAL.Text)

            End Select

            STR_SQL = "SELECT COUNT(*) FROM TBL_COBROS WHERE ID_FACTURA =  " & LID_FACTURA & " AND FPAGO = " & I & " AND ID_USUARIO = " & LID_LOGIN

            Dim NUM As Long = LNG_SCALAR(STR_SQL, "", "")

            ' When a type has more than one row, all of them are removed. The lookup below then
            ' finds none and a single fresh row is inserted. For example, two card rows are both
            ' deleted and one new row is inserted if the card field is positive.
            If NUM > 1 Then
                STR_SQL = "DELETE FROM TBL_COBROS WHERE ID_FACTURA = " & LID_FACTURA & " AND FPAGO = " & I & " AND ID_USUARIO = " & LID_LOGIN
                If (Not SQL_QUERY(STR_SQL, "", "")) Then
                    MsgBox("ERROR ELIMINADO LOS VALORES DE LA TABLA DE COBROS", vbExclamation)
                    Return False
                End If
            End If

            STR_SQL = ""

            ' A result of 0 is treated as "no row for this type", which selects the insert branch.
            Dim LID_COBRO As Long = LNG_SCALAR("SELECT ID FROM TBL_COBROS WHERE ID_FACTURA =  " & LID_FACTURA & " AND FPAGO = " & I & " AND ID_USUARIO = " & LID_LOGIN, "", "")

            If LID_COBRO = 0 Then

                ' A zero or empty field with no stored row needs no statement.
                If (DBL_COBRADO > 0) Then

                    STR_SQL = "INSERT INTO TBL_COBROS (ID_USUARIO, FECHA, ID_FACTURA, FPAGO, COBRADO, CAMBIO)"
                    STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
                    STR_SQL = STR_SQL & LID_FACTURA & "," & I & "," &
                    SQL_FORMATO(DBL_COBRADO.ToString, 2, 2) & ","
                    STR_SQL = STR_SQL & SQL_FORMATO(DBL_CAMBIO.ToString, 2, 2) & ")"

                End If

            Else
                ' A field emptied since loading deletes that type's stored row.
                If (DBL_COBRADO = 0) Then
                    STR_SQL = "DELETE FROM TBL_COBROS WHERE ID = " & LID_COBRO & " AND ID_USUARIO = " & LID_LOGIN
                Else
                    STR_SQL = "UPDATE TBL_COBROS SET COBRADO = " & SQL_FORMATO(DBL_COBRADO.ToString, 2, 2) & ","
                    STR_SQL = STR_SQL & " CAMBIO = " & SQL_FORMATO(DBL_CAMBIO.ToString, 2, 2)
                    STR_SQL = STR_SQL & " WHERE ID = " & LID_COBRO & " AND ID_USUARIO = " & LID_LOGIN
                End If
            End If


            ' STR_SQL stays empty when there was nothing to do, so LID_FPAGO tracks only types
            ' actually written. For example, cash 10 and card 5 on a new invoice leave it at 2.
            If STR_SQL <> "" Then
                If (Not SQL_QUERY(STR_SQL, "", "")) Then
                    MsgBox("ERROR INSERTANDO LOS VALORES EN LA TABLA DE COBROS", vbExclamation)
                    Return False
                End If
                LID_FPAGO = I
            End If

        Next I

        Return True

    End Function
    ''' <summary>
    ''' After each key release in a payment field the change is recomputed, or cleared when every
    ''' field is empty.
    ''' </summary>
    Private Sub TXT_CAMPOS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_TARJETA.KeyUp, TXT_VALE.KeyUp, TXT_BANCO.KeyUp, TXT_PAYPAL.KeyUp, TXT_METALICO.KeyUp

        If (Me.TXT_METALICO.Text.Length > 0 Or Me.TXT_TARJETA.Text.Length > 0 Or Me.TXT_VALE.Text.Length > 0 Or Me.TXT_BANCO.Text.Length > 0 Or Me.TXT_PAYPAL.Text.Length > 0) Then
            CALCULAR_CAMBIO()
        Else
            TXT_CAMBIO.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Change is the total paid minus the amount. Amount 12.50 with 20 in cash shows 7.50 in green;
    ''' with only 10 in cash it shows -2.50 in red, the part still owed.
    ''' </summary>
    Private Sub CALCULAR_CAMBIO()

        Dim DBL_TOTAL_MEDIOS As Double = DBL_FILTRO(Me.TXT_METALICO.Text) + DBL_FILTRO(Me.TXT_TARJETA.Text) + DBL_FILTRO(Me.TXT_VALE.Text) + DBL_FILTRO(Me.TXT_BANCO.Text) + DBL_FILTRO(Me.TXT_PAYPAL.Text)
        Me.TXT_CAMBIO.Text = STR_FORMATO((DBL_TOTAL_MEDIOS - Me.DBL_IMPORTE).ToString, 3, 2)

        ' The colour is decided by re-reading the formatted text, not the raw difference.
        If (DBL_FILTRO(Me.TXT_CAMBIO.Text) >= 0) Then
            Me.TXT_CAMBIO.ForeColor = Color.Green
        Else
            Me.TXT_CAMBIO.ForeColor = Color.Red
        End If

    End Sub
    ''' <summary>
    ''' Limits payment fields to digits and a single decimal comma. A typed point becomes a comma,
    ''' other characters are dropped, and a comma is dropped in an empty field or in one that
    ''' already has a comma. Backspace passes through.
    ''' </summary>
    Private Sub TXT_METALICO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_TARJETA.KeyPress, TXT_VALE.KeyPress, TXT_BANCO.KeyPress, TXT_PAYPAL.KeyPress, TXT_METALICO.KeyPress

        If (e.KeyChar = ".") Then e.KeyChar = ","

        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "," And e.KeyChar <> ChrW(Keys.Cancel) Then
            e.KeyChar = ""
        End If

        If (e.KeyChar = ",") Then
            If (CType(sender, TextBox).Text.Length = 0) Then
                e.KeyChar = ""
            End If
            If (InStr(CType(sender, TextBox).Text, e.KeyChar) > 0) Then
                e.KeyChar = ""
            End If
        End If

    End Sub
    ''' <summary>
    ''' Pressing Enter in any payment field acts as Continuar.
    ''' </summary>
    Private Sub TXT_METALICO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_TARJETA.KeyDown, TXT_VALE.KeyDown, TXT_BANCO.KeyDown, TXT_PAYPAL.KeyDown, TXT_METALICO.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                CMD_CONTINUAR_Click(sender, e)
        End Select

    End Sub

    ''' <summary>
    ''' Handles the on-screen keypad for the field in LID_FOCUSED. Digits and the comma are
    ''' appended, and DEL removes the last character; DEL leaves STR_NUM empty, so nothing is
    ''' appended first. The change is then cleared and recomputed if any field has text.
    ''' </summary>
    Private Sub CMD_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_DEL.Click, CMD_COLON.Click, CMD_0.Click, CMD_9.Click, CMD_8.Click, CMD_7.Click, CMD_6.Click, CMD_5.Click, CMD_4.Click, CMD_3.Click, CMD_2.Click, CMD_1.Click
        Dim STR_NUM As String = ""
        Select Case CType(sender, Button).Name
            Case "CMD_1"
                STR_NUM = "1"
            Case "CMD_2"
                STR_NUM = "2"
            Case "CMD_3"
                STR_NUM = "3"
            Case "CMD_4"
                STR_NUM = "4"
            Case "CMD_5"
                STR_NUM = "5"
            Case "CMD_6"
                STR_NUM = "6"
            Case "CMD_7"
                STR_NUM = "7"
            Case "CMD_8"
                STR_NUM = "8"
            Case "CMD_9"
                STR_NUM = "9"
            Case "CMD_0"
                STR_NUM = "0"
            Case "CMD_COLON"
                STR_NUM = ","
        End Select

        'VALIDACIONES
        If (CType(sender, Button).Name = "CMD_COLON") Then
            ' A comma from the keypad is refused while the target field is empty or already has one.
            If (InStr(Me.TXT_METALICO.Text, ",") > 0 And LID_FOCUSED = 1) Then Exit Sub
            If (InStr(Me.TXT_TARJETA.Text, ",") > 0 And LID_FOCUSED = 2) Then Exit Sub
            If (InStr(Me.TXT_VALE.Text, ",") > 0 And LID_FOCUSED = 3) Then Exit Sub
            If (InStr(Me.TXT_BANCO.Text, ",") > 0 And LID_FOCUSED = 4) Then Exit Sub
            If (InStr(Me.TXT_PAYPAL.Text, ",") > 0 And LID_FOCUSED = 5) Then Exit Sub
            If (Me.TXT_METALICO.Text.Length = 0 And LID_FOCUSED = 1) Then Exit Sub
            If (Me.TXT_TARJETA.Text.Length = 0 And LID_FOCUSED = 2) Then Exit Sub
            If (Me.TXT_VALE.Text.Length = 0 And LID_FOCUSED = 3) Then Exit Sub
            If (Me.TXT_BANCO.Text.Length = 0 And LID_FOCUSED = 4) Then Exit Sub
            If (Me.TXT_PAYPAL.Text.Length = 0 And LID_FOCUSED = 5) Then Exit Sub
        End If

        ' With LID_FOCUSED at 0, none of these match and the keypad writes nothing.
        If LID_FOCUSED = 1 Then Me.TXT_METALICO.Text = Me.TXT_METALICO.Text & STR_NUM
        If LID_FOCUSED = 2 Then Me.TXT_TARJETA.Text = Me.TXT_TARJETA.Text & STR_NUM
        If LID_FOCUSED = 3 Then Me.TXT_VALE.Text = Me.TXT_VALE.Text & STR_NUM
        If LID_FOCUSED = 4 Then Me.TXT_BANCO.Text = Me.TXT_BANCO.Text & STR_NUM
        If LID_FOCUSED = 5 Then Me.TXT_PAYPAL.Text = Me.TXT_PAYPAL.Text & STR_NUM

        If (CType(sender, Button).Name = "CMD_DEL") Then
            If Me.TXT_METALICO.Text.Length > 0 And LID_FOCUSED = 1 Then Me.TXT_METALICO.Text = Me.TXT_METALICO.Text.Substring(0, Me.TXT_METALICO.Text.Length - 1)
            If Me.TXT_TARJETA.Text.Length > 0 And LID_FOCUSED = 2 Then Me.TXT_TARJETA.Text = Me.TXT_TARJETA.Text.Substring(0, Me.TXT_TARJETA.Text.Length - 1)
            If Me.TXT_VALE.Text.Length > 0 And LID_FOCUSED = 3 Then Me.TXT_VALE.Text = Me.TXT_VALE.Text.Substring(0, Me.TXT_VALE.Text.Length - 1)
            If Me.TXT_BANCO.Text.Length > 0 And LID_FOCUSED = 4 Then Me.TXT_BANCO.Text = Me.TXT_BANCO.Text.Substring(0, Me.TXT_BANCO.Text.Length - 1)
            If Me.TXT_PAYPAL.Text.Length > 0 And LID_FOCUSED = 5 Then Me.TXT_PAYPAL.Text = Me.TXT_PAYPAL.Text.Substring(0, Me.TXT_PAYPAL.Text.Length - 1)
        End If

        ' Cleared first, so the change field ends blank when all payment fields are empty.
        Me.TXT_CAMBIO.Text = ""
        If (Me.TXT_METALICO.Text.Length > 0 Or Me.TXT_TARJETA.Text.Length > 0 Or Me.TXT_VALE.Text.Length > 0 Or Me.TXT_BANCO.Text.Length > 0 Or Me.TXT_PAYPAL.Text.Length > 0) Then
            CALCULAR_CAMBIO()
        End If

    End Sub
    ''' <summary>
    ''' The field is recorded on Leave, not Enter, because clicking a keypad button takes focus away
    ''' from the field. This event therefore fixes which field the keypad should edit.
    ''' </summary>
    Private Sub TXT_METALICO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_METALICO.Leave, TXT_TARJETA.Leave, TXT_VALE.Leave, TXT_BANCO.Leave, TXT_PAYPAL.Leave

        Select Case CType(sender, TextBox).Name
            Case "TXT_METALICO"
                LID_FOCUSED = 1
            Case "TXT_TARJETA"
                LID_FOCUSED = 2
            Case "TXT_VALE"
                LID_FOCUSED = 3
            Case "TXT_BANCO"
                LID_FOCUSED = 4
            Case "TXT_PAYPAL"
                LID_FOCUSED = 5
        End Select

    End Sub
    ''' <summary>
    ''' Highlights the field just entered and sets the other four back to white.
    ''' </summary>
    Private Sub TXT_METALICO_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_TARJETA.Enter, TXT_VALE.Enter, TXT_PAYPAL.Enter, TXT_BANCO.Enter, TXT_METALICO.Enter

        Select Case CType(sender, TextBox).Name
            Case "TXT_METALICO"

                TXT_METALICO.BackColor = Color.FromArgb(255, 224, 192)
                TXT_TARJETA.BackColor = Color.White
                TXT_VALE.BackColor = Color.White
                TXT_BANCO.BackColor = Color.White
                TXT_PAYPAL.BackColor = Color.White

            Case "TXT_TARJETA"

                TXT_METALICO.BackColor = Color.White
                TXT_TARJETA.BackColor = Color.FromArgb(255, 224, 192)
                TXT_VALE.BackColor = Color.White
                TXT_BANCO.BackColor = Color.White
                TXT_PAYPAL.BackColor = Color.White

            Case "TXT_VALE"

                TXT_METALICO.BackColor = Color.White
                TXT_TARJETA.BackColor = Color.White
                TXT_VALE.BackColor = Color.FromArgb(255, 224, 192)
                TXT_BANCO.BackColor = Color.White
                TXT_PAYPAL.BackColor = Color.White

            Case "TXT_BANCO"

                TXT_METALICO.BackColor = Color.White
                TXT_TARJETA.BackColor = Color.White
                TXT_VALE.BackColor = Color.White
                TXT_BANCO.BackColor = Color.FromArgb(255, 224, 192)
                TXT_PAYPAL.BackColor = Color.White

            Case "TXT_PAYPAL"

                TXT_METALICO.BackColor = Color.White
                TXT_TARJETA.BackColor = Color.White
                TXT_VALE.BackColor = Color.White
                TXT_BANCO.BackColor = Color.White
                TXT_PAYPAL.BackColor = Color.FromArgb(255, 224, 192)


        End Select

    End Sub

    Private Sub CMD_VALE_COMPRA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VALE_COMPRA.Click

        ' Prints a voucher for the current change amount on request, independent of Continuar.
        IMPRIME_VALE_COMPRA()

    End Sub
    ''' <summary>
    ''' Prints a store voucher for the amount in TXT_CAMBIO. Header lines come from the user's
    ''' CS_REPORT_DATOS_CONTROL row, the issue date is today and the expiry is three months later.
    ''' The logo and the paper cut each depend on a global setting equal to 1.
    ''' </summary>
    Private Sub IMPRIME_VALE_COMPRA()


        If (LNG_FILTRO(STR_IMPRIMIR_LOGO) = 1) Then RawPrinterHelper.ImprimeLogo(STR_IMPRESORA)

        ' Printer names containing GENERIC, TICKETS or POS400 get the printer's own 10 cpi font;
        ' any other printer gets Lucida Console at size 8.
        If STR_IMPRESORA.ToUpper.Contains("GENERIC") Or STR_IMPRESORA.ToUpper.Contains("TICKETS") Or STR_IMPRESORA.ToUpper.Contains("POS400") Then
            NombreDeLaFuente = "Device font 10cpi"
            TamanoDeLaFuente = 10
        Else
            NombreDeLaFuente = "Lucida Console"
            TamanoDeLaFuente = 8
        End If

        Dim STR_LINEA_FPAGO As String = ""

        'FORMATEAR CABECERA
        Dim MH_TICKET_TIENDA As New ticket()
        ' Line width in characters comes from the STR_LINEAS setting.
        MH_TICKET_TIENDA.MaximoCaracter = LNG_FILTRO(STR_LINEAS)
        MH_TICKET_TIENDA.BoolImprimirDetalle = False

        MH_TICKET_TIENDA.AnadirLineaCabeza(STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
        MH_TICKET_TIENDA.AnadirLineaCabeza(STR_SCALAR("SELECT DIRECCION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
        MH_TICKET_TIENDA.AnadirLineaCabeza(STR_SCALAR("SELECT CODIGO_POSTAL + ' ' + POBLACION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
        MH_TICKET_TIENDA.AnadirLineaCabeza(STR_SCALAR("SELECT PROVINCIA FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
        MH_TICKET_TIENDA.AnadirLineaCabeza("TEL: " & STR_SCALAR("SELECT TELEFONO FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))

        MH_TICKET_TIENDA.AnadirLineaSubcabeza("CLIENTE: CLIENTE DE PASO")
        MH_TICKET_TIENDA.AnadirLineaSubcabeza("FECHA DE EMISION: " & Today.ToShortDateString)

        MH_TICKET_TIENDA.AnadeLineaAlPie("VALE POR UN IMPORTE DE " & STR_FORMATO(DBL_FILTRO(TXT_CAMBIO.Text), 2, 2) & " EUROS")
        MH_TICKET_TIENDA.AnadeLineaAlPie("CANJEABLES POR PRODUCTOS EN TIENDA")
        MH_TICKET_TIENDA.AnadeLineaAlPie("CADUCA 3 MESES DESDE LA FECHA DE EMISION")
        ' DateAdd moves by calendar months, clamping to the last day of a shorter month.
        MH_TICKET_TIENDA.AnadeLineaAlPie("VALIDO HASTA EL " & DateAdd(DateInterval.Month, 3, Today).ToShortDateString)

        MH_TICKET_TIENDA.AnadeLineaAlPie("")

        MH_TICKET_TIENDA.AnadeLineaAlPie("--------- GRACIAS POR SU VISITA ---------")


        ' A print failure is only shown; payments already saved are not undone.
        Try

            MH_TICKET_TIENDA.ImprimeTicket(STR_IMPRESORA)
            If (LNG_FILTRO(STR_CORTAR) = 1) Then RawPrinterHelper.FullCut(STR_IMPRESORA)

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' Labels the five payment fields from TBL_AUX_FPAGO by ID 1 to 5. Names longer than 8
    ''' characters are cut to 8 with a trailing point, so a 13-character name shows its first 8
    ''' letters plus ".". Any failure is ignored, and the labels keep their design-time text.
    ''' </summary>
    Private Sub FRM_COBROS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Dim STR_SQL As String = "SELECT * FROM TBL_AUX_FPAGO ORDER BY ID"
            Dim WS_Servicio As New SoldaVioWs.Services()
            WS_Servicio.Url = STR_SERVIDOR & "/Services.asmx"


            Dim DTT_TABLA As DataTable = WS_Servicio.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTB_TABLA As DataTableReader = DTT_TABLA.CreateDataReader()
            Do While DTB_TABLA.Read()
                Dim LID As Long = LNG_FILTRO(DTB_TABLA("ID").ToString)
                Dim STR_FPAGO As String = Strings.Left(DTB_TABLA("FPAGO").ToString, 8)
                If DTB_TABLA("FPAGO").ToString.Length > 8 Then STR_FPAGO = STR_FPAGO & "."
                Select Case LID
                    Case 1
                        LBL_METALICO.Text = STR_FPAGO
                    Case 2
                        LBL_TARJETA.Text = STR_FPAGO
                    Case 3
                        LBL_VALE.Text = STR_FPAGO
                    Case 4
                        LBL_BANCO.Text = STR_FPAGO
                    Case 5
                        LBL_PAYPAL.Text = STR_FPAGO
                End Select
            Loop

            DTB_TABLA.Close()
            WS_Servicio.Dispose()
            WS_Servicio = Nothing

        Catch ex As Exception
        End Try

    End Sub
End Class
