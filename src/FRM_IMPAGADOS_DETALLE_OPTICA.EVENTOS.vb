' Event handlers for a form that edits a sale made up of reference lines in GRID_LINEAS, a client
' and optometry or contact lens records. In the grid, F2 looks up a reference to fill a line or
' shows its cost and sale price, and key filters restrict what can be typed in numeric cells. New
' rows get default values, and any row change ends in CALCULAR_TOTALES. CMD_AD turns a percentage
' or an absolute amount into a per-line discount in column 7. Changing the client refills the
' optometry combos, which in turn fill the height and centre boxes. Each print item first
' validates and saves, and only then prints.
Partial Public Class FRM_IMPAGADOS_DETALLE_OPTICA
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only F2 is acted on, and only in column 3 (search by description) or column 5 (show prices).
    ''' Any other key or column does nothing.
    ''' </summary>
    Private Sub VALIDAR_KEYDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.F2
                Select Case GRID_LINEAS.CurrentCell.ColumnIndex
                    Case 3
                        ' EndEdit commits the text being typed, so the Nombre cell holds the
                        ' user's search text rather than its value before editing.
                        GRID_LINEAS.EndEdit()
                        ' If the description cell is empty, no search window opens and the row is
                        ' left as it was.
                        If GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Exit Sub
                        Dim FILTRO As String = STR_FILTRO(GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value)
                        Dim STR_SQL As String = "SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND DESCRIPCION LIKE '%" & FILTRO & "%' AND ID_USUARIO = " & LID_LOGIN
                        ' FICHA is called before ID_BUSCADO is read. An ID of zero or less counts
                        ' as no choice and leaves the row untouched.
                        FRM_SELECCION.FICHA(STR_SQL, "BUSCAR REFERENCIA")
                        Dim LID_BUSCADO As Long = FRM_SELECCION.ID_BUSCADO
                        If LID_BUSCADO > 0 Then
                            ' Each TBL_REFERENCIAS query below is restricted by group when
                            ' LID_GRUPO > 0 and BLN_REFERENCIAS is set, and by the logged-in user
                            ' otherwise. The same pattern repeats for every field read.
                            STR_SQL = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                            End If
                            ' VAT is resolved in three steps: the reference's IVA id, then that
                            ' type's VALOR, then the description of a non-deleted type of this
                            ' user with the same VALOR. For example, an IVA id whose VALOR is 21
                            ' shows the description of the user's type valued 21.
                            Dim LID_IVA_REFERENCIA As Long = LNG_SCALAR(STR_SQL, "", "")
                            Dim DBL_PORCENTAJE_IVA As Double = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA_REFERENCIA)
                            Dim STR_IVA As String = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND VALOR = " & DBL_PORCENTAJE_IVA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                            GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = LID_BUSCADO
                            STR_SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                            End If
                            ' Code, description and price come from separate queries by the chosen
                            ' ID. The price text goes through STR_FORMATO before it reaches the
                            ' cell.
                            GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")
                            STR_SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                            End If
                            GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value = STR_SCALAR(STR_SQL, "", "")
                            STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                            End If
                            GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(STR_SCALAR(STR_SQL, "", ""), 3, 2)
                            GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = STR_IVA
                            ' Picking a reference always resets quantity to 1, discount to 0 and
                            ' employee to LID_EMPLEADO, overwriting what the row held. Totals are
                            ' then recalculated.
                            GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
                            GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
                            GRID_LINEAS.Item("empleado", GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString
                            CALCULAR_TOTALES()
                        End If
                    Case 5
                        ' When BLN_SEG(INT_BLNSEG.OCULTARPVC) is True, F2 on column 5 shows nothing.
                        If BLN_SEG(INT_BLNSEG.OCULTARPVC) = True Then Exit Sub
                        ' The reference is found by the code in the row's Referencia cell, not by
                        ' id_referencia. PVC and PVP are then read by that ID with the same group
                        ' or user scope.
                        Dim STR_SQL As String = "SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = " & SQL_FORMATO(GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value, 6, 2)
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        Dim LID_REFERENCIA As Long = LNG_SCALAR(STR_SQL, "", "")
                        STR_SQL = "SELECT PVC FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        Dim PRECIO_COSTE As Double = DBL_SCALAR(STR_SQL)
                        STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        Dim PAQUETE As Double = DBL_SCALAR(STR_SQL)
                        Dim MENSAJE As String = "INFORMACION DE LA REFERENCIA: " & vbNewLine
                        MENSAJE &= "PVC (PRECIO DE COSTE): " & STR_FORMATO(PRECIO_COSTE, 3, 2) & vbNewLine
                        MENSAJE &= "PVP (PRECIO DE VENTA): " & STR_FORMATO(PAQUETE, 3, 2)
                        ' The prices are only shown in a message box; the grid is not changed.
                        MsgBox(MENSAJE, MsgBoxStyle.OkOnly)
                End Select
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' The sender is cast to TextBox, so this handler only works when raised by a text box editor;
    ''' any other sender throws InvalidCastException. Setting KeyChar to "" is how each rejected key
    ''' is discarded.
    ''' </summary>
    Private Sub VALIDAR_KEYPRESS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case GRID_LINEAS.CurrentCell.ColumnIndex
            ' Column 4 takes digits, backspace and a minus sign. The minus is only accepted as the
            ' first character, so "-3" can be typed but "3-" cannot.
            Case 4
                If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "-" Then
                    e.KeyChar = ""
                End If
                If e.KeyChar = "-" Then
                    If CType(sender, TextBox).Text.Length > 0 Then e.KeyChar = ""
                End If
            ' Columns 5 and 7 take digits, backspace and ChrW(3). A period is turned into a comma
            ' before the checks.
            Case 5, 7
                'Validar el punto como coma
                If e.KeyChar = "." Then e.KeyChar = ","
                If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "," And e.KeyChar <> ChrW(3) Then
                    e.KeyChar = ""
                End If
                ' The comma is refused as the first character or if one is already present. Typing
                ' "12.5" gives "12,5", a leading "." is dropped, and a second separator is
                ' refused.
                If e.KeyChar = "," Then
                    If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
                    If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Works on the current row rather than the rows reported in e. It exits when there is no
    ''' current row or the row already has an ID, and only fills cells that are still Nothing.
    ''' </summary>
    Private Sub GRID_LINEAS_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRID_LINEAS.RowsAdded
        If Me.GRID_LINEAS.CurrentRow Is Nothing Then Exit Sub
        Dim STR_IVA As String
        ' The default VAT description (DEFECTO = 1, not deleted, this user) is read before the ID
        ' check, so the query runs even when the handler then exits.
        STR_IVA = STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN, "", "")

        If Me.GRID_LINEAS.Item("ID", Me.GRID_LINEAS.CurrentRow.Index).Value IsNot Nothing Then Exit Sub
        If Me.GRID_LINEAS.Item("cantidad", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Me.GRID_LINEAS.Item("cantidad", Me.GRID_LINEAS.CurrentRow.Index).Value = "1"
        If Me.GRID_LINEAS.Item("dto", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Me.GRID_LINEAS.Item("dto", Me.GRID_LINEAS.CurrentRow.Index).Value = "0"
        If Me.GRID_LINEAS.Item("empleado", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Me.GRID_LINEAS.Item("empleado", Me.GRID_LINEAS.CurrentRow.Index).Value = LID_EMPLEADO.ToString
        ' The default price uses a comma decimal plus SIMBOLO, matching the comma-only entry
        ' allowed in price cells.
        If Me.GRID_LINEAS.Item("Precio", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Me.GRID_LINEAS.Item("Precio", Me.GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
        If Me.GRID_LINEAS.Item("Iva", Me.GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then Me.GRID_LINEAS.Item("Iva", Me.GRID_LINEAS.CurrentRow.Index).Value = STR_IVA
    End Sub

    Private Sub GRID_LINEAS_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GRID_LINEAS.RowsRemoved
        ' Any exception from CALCULAR_TOTALES during a removal is swallowed, so no error is shown
        ' and the totals may stay as they were.
        Try
            CALCULAR_TOTALES()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GRID_LINEAS_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.RowValidated
        ' GRID_LINEAS_CellEndEdit is run again for the row being left, with the row event
        ' arguments, before totals are recalculated.
        GRID_LINEAS_CellEndEdit(sender, e)
        CALCULAR_TOTALES()
    End Sub

#Region "BOTON DESCUENTO GLOBAL"
    ''' <summary>
    ''' TXT_AD accepts the same keys as the grid price cells plus "%". Count and position of "%" are
    ''' not limited here; CMD_AD_Click picks percentage mode if one is present and strips every one.
    ''' </summary>
    Private Sub TXT_AD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_AD.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "," And e.KeyChar <> "%" And e.KeyChar <> ChrW(3) Then
            e.KeyChar = ""
        End If
        If e.KeyChar = "," Then
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
            If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
        End If
    End Sub

    Private Sub CMD_AD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AD.Click
        ' In percentage mode the value (100 at most) is written as is into column 7 of every row
        ' up to Rows.Count - 2, so the last grid row is never set.
        If TXT_AD.Text.Contains("%") Then ' DESCUENTO PORCENTUAL
            TXT_AD.Text = TXT_AD.Text.Replace("%", "").Trim
            If DBL_FILTRO(TXT_AD.Text) > 100 Then
                MsgBox("EL DESCUENTO NO PUEDE VALER MAS DEL 100%", MsgBoxStyle.Exclamation, "ERROR")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If
            For I As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                GRID_LINEAS.Rows(I).Cells(7).Value = STR_FORMATO(TXT_AD.Text, 4, 2)
            Next
            CALCULAR_TOTALES()
            TXT_AD.Text = ""
        Else ' DESCUENTO ABSOLUTO
            Dim DBL_IMP_TICKET As Double = 0
            Dim DBL_IMP_AD As Double = 0
            Dim DBL_NUEVO_IMP_TICKET As Double = 0
            Dim DBL_NUEVO_PORCENTAJE_DTO As Double = 0
            Dim BLN_GLOBAL As Boolean = False
            ' An amount that DBL_FILTRO reads as 0 is refused before the mode question, so the
            ' amount used below is never zero.
            If DBL_FILTRO(TXT_AD.Text) = 0 Then
                MsgBox("EL IMPORTE DE DESCUENTO GLOBAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR: FALTAN DATOS")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If
            DBL_IMP_AD = DBL_FILTRO(TXT_AD.Text)
            CustomMessageBox.PatchMsgBox(New String() {"Aplicar Total", "Aplicar Linea"})
            ' Yes is handled as the total and No as the current line, matching the order of the
            ' labels given to PatchMsgBox just before.
            Select Case MsgBox("¿Desea aplicar el descuento en la linea seleccionada o en el total?", MsgBoxStyle.YesNo, "Descuento")
                Case MsgBoxResult.Yes
                    BLN_GLOBAL = True
                Case MsgBoxResult.No
                    BLN_GLOBAL = False
            End Select
            If BLN_GLOBAL Then
                ' The total mode refuses a zero TXT_IMPORTE, but the base used for the discount is
                ' rebuilt from the grid as the sum of quantity (column 4) times price (column 5)
                ' over the same rows.
                If DBL_FILTRO(TXT_IMPORTE.Text) = 0 Then
                    MsgBox("LA SUMA DEL TOTAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR: FALTAN DATOS")
                    TXT_IMPORTE.Focus()
                    TXT_AD.Text = ""
                    Exit Sub
                End If
                DBL_IMP_TICKET = 0
                For I As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                    DBL_IMP_TICKET += LNG_FILTRO(GRID_LINEAS.Rows(I).Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.Rows(I).Cells(5).Value)
                Next
            Else
                ' In line mode the base is the current row's quantity times price. An amount above
                ' it is refused here, so the check that follows can only fail in total mode.
                DBL_IMP_TICKET = LNG_FILTRO(GRID_LINEAS.CurrentRow.Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.CurrentRow.Cells(5).Value)
                If DBL_IMP_AD > DBL_IMP_TICKET Then
                    MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DE LA LINEA", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR")
                    TXT_AD.Focus()
                    TXT_AD.Text = ""
                    Exit Sub
                End If
            End If
            If DBL_IMP_AD > DBL_IMP_TICKET Then
                MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DEL TICKET", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR")
                TXT_AD.Focus()
                TXT_AD.Text = ""
            Else
                DBL_NUEVO_IMP_TICKET = DBL_IMP_TICKET - DBL_IMP_AD
                ' The amount becomes an equivalent percentage: base 200 and amount 30 give a new
                ' total of 170 and 100 - 85 = 15. That 15 then goes into column 7 of every row, or
                ' of the current row only.
                DBL_NUEVO_PORCENTAJE_DTO = 100 - (DBL_NUEVO_IMP_TICKET / DBL_IMP_TICKET) * 100
                If BLN_GLOBAL Then
                    For I As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                        GRID_LINEAS.Rows(I).Cells(7).Value = STR_FORMATO(DBL_NUEVO_PORCENTAJE_DTO.ToString, 4, 3)
                    Next
                Else
                    GRID_LINEAS.CurrentRow.Cells(7).Value = STR_FORMATO(DBL_NUEVO_PORCENTAJE_DTO.ToString, 4, 3)
                End If
                CALCULAR_TOTALES()
                TXT_AD.Text = ""
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' F2 opens a search over non-deleted clients of this user whose AP contains the typed text,
    ''' with single quotes doubled.
    ''' </summary>
    Private Sub CMB_CLIENTE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CMB_CLIENTE.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                Dim STR_SQL As String = ""
                Select Case BLN_SEG(INT_BLNSEG.DATOSCLIENTES)
                    Case False
                        ' When BLN_SEG(INT_BLNSEG.DATOSCLIENTES) is True, the contact columns are masked in the search
                        ' list.
                        STR_SQL = " SELECT ID, AP AS NOMBRE, TELEFONO, MOVIL, EMAIL "
                    Case True
                        STR_SQL = " Select ID, AP As NOMBRE, '*******' AS TELEFONO, '*******' AS MOVIL, '*******' AS EMAIL "
                End Select
                STR_SQL &= " FROM CS_CLIENTES WHERE ELIMINADO = 0 AND AP LIKE '%" & CMB_CLIENTE.Text.Replace("'", "''") & "%' AND ID_USUARIO = " & LID_LOGIN
                FRM_SELECCION.FICHA(STR_SQL, "BUSCAR CLIENTE")
                Dim LID_BUSCADO As Long = FRM_SELECCION.ID_BUSCADO
                If LID_BUSCADO > 0 Then
                    STR_SQL = "SELECT AP FROM CS_CLIENTES WHERE ID = " & LID_BUSCADO & " AND ID_USUARIO = " & LID_LOGIN
                    Dim NOMBRE As String = STR_SCALAR(STR_SQL, "", "")
                    ' SelectedValue is set first, which raises SelectedValueChanged and so refills
                    ' the optometry combos. Text is then overwritten with the AP read for the
                    ' chosen ID.
                    CMB_CLIENTE.SelectedValue = LID_BUSCADO
                    CMB_CLIENTE.Text = NOMBRE
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Handles double-clicks by hand. The Static date keeps the previous click time between calls,
    ''' and 1900-01-01 means there was none.
    ''' </summary>
    Private Sub CMB_CLIENTE_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CMB_CLIENTE.MouseClick
        Static DTM_FECHA_LIMITE As Date = CDate("01/01/1900")
        If DTM_FECHA_LIMITE.Date = CDate("01/01/1900") Then
            DTM_FECHA_LIMITE = Date.Now
        Else
            ' A click less than 500 ms after the previous one counts as a double-click: clicks at
            ' t and t+300 ms open the client, while t and t+700 ms only store the new time.
            If System.DateTime.Now.AddMilliseconds(-500) < DTM_FECHA_LIMITE Then
                Dim LID_CLIENTE As Long = COMBO_FORMATO(Me.CMB_CLIENTE)
                ' Only IDs above 1 are opened. After the detail form, the combo is reloaded and
                ' the same client reselected; if its Text comes back empty, LID_PRIMER_CLIENTE is
                ' selected instead.
                If LID_CLIENTE > 1 Then
                    Dim FRM As New FRM_CLIENTES_DETALLE
                    FRM.Ficha(1, LID_CLIENTE)
                    LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCION, True)
                    CMB_CLIENTE.SelectedValue = LID_CLIENTE
                    If CMB_CLIENTE.Text = "" Then
                        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
                    End If
                End If
            End If
            ' The time is stored after any form work, so the next click is measured from the end
            ' of this one.
            DTM_FECHA_LIMITE = Date.Now
        End If
    End Sub
#Region "FUNCIONES DE IMPRESIONES"
    ''' <summary>
    ''' Every print item follows the same order: validate, save, set INT_ACCION to 1, then print by
    ''' LID_LOCAL. Nothing prints if validation or saving fails.
    ''' </summary>
    Private Sub ImprimirTicketToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirTicketToolStripMenuItem.Click
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                INT_ACCION = 1
                IMPRIMIR_TICKET("IMPAGO", LID_LOCAL)
            End If
        End If
    End Sub

    Private Sub ImprimirA4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirA4ToolStripMenuItem.Click
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                INT_ACCION = 1
                ' Each report is filtered on CS_REPORT_ENTREGA_OPTICA.ID = LID_LOCAL; only the
                ' report file differs between the A4, A5 and A6 items.
                FRM_REPORTS.Ficha("ENTREGA_A4 O.RPT", "{CS_REPORT_ENTREGA_OPTICA.ID} = " & LID_LOCAL)
            End If
        End If
    End Sub

    Private Sub ImprimirA5OptometriaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirA5OptometriaToolStripMenuItem.Click
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                INT_ACCION = 1
                FRM_REPORTS.Ficha("ENTREGA_A5 O.RPT", "{CS_REPORT_ENTREGA_OPTICA.ID} = " & LID_LOCAL)
            End If
        End If
    End Sub

    Private Sub ImprimirA5LentillasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirA5LentillasToolStripMenuItem.Click
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                INT_ACCION = 1
                FRM_REPORTS.Ficha("ENTREGA_A5 L.RPT", "{CS_REPORT_ENTREGA_OPTICA.ID} = " & LID_LOCAL)
            End If
        End If
    End Sub

    Private Sub ImprimirA6ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirA6ToolStripMenuItem.Click
        If VALIDAR_CONTROLES() = True Then
            If GUARDAR() = True Then
                INT_ACCION = 1
                FRM_REPORTS.Ficha("ENTREGA_A6.RPT", "{CS_REPORT_ENTREGA_OPTICA.ID} = " & LID_LOCAL)
            End If
        End If
    End Sub

#End Region

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click
        Dim LID_CLIENTE As Long = COMBO_FORMATO(Me.CMB_CLIENTE)
        Dim LID_OPTICA As Long = COMBO_FORMATO(Me.CMB_ID_OPTOMETRIA)
        ' The optometry record opens only if both the client and optometry combo IDs are positive;
        ' otherwise a message is shown.
        If LID_OPTICA > 0 And LID_CLIENTE > 0 Then FRM_CLIENTES_OPTOMETRIA.Ficha(1, LID_CLIENTE, LID_OPTICA) _
            Else MsgBox("EL CLIENTE NO TIENE OPTOMETRIAS ASOCIADAS")
    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click
        Dim LID_CLIENTE As Long = COMBO_FORMATO(Me.CMB_CLIENTE)
        Dim LID_OPTICA As Long = COMBO_FORMATO(Me.CMB_ID_LENTILLAS)
        ' Works like the optometry label, but uses CMB_ID_LENTILLAS and opens
        ' FRM_CLIENTES_lentillas.
        If LID_OPTICA > 0 And LID_CLIENTE > 0 Then FRM_CLIENTES_lentillas.Ficha(1, LID_CLIENTE, LID_OPTICA) _
            Else MsgBox("EL CLIENTE NO TIENE LENTILLAS ASOCIADAS")
    End Sub
    Private Sub CMB_ID_OPTOMETRIA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMB_ID_OPTOMETRIA.SelectedIndexChanged
        ' Completes the chain that starts when the client changes: new optometry selection, then
        ' height and centre values.
        LLENAR_ALTURAS_CENTROS()
    End Sub

    Private Sub CMB_CLIENTE_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMB_CLIENTE.SelectedValueChanged
        LLENAR_COMBOS_OPTOMETRIA()
    End Sub

    Private Sub LLENAR_ALTURAS_CENTROS()
        ' Does nothing while BLN_COMBOS is False.
        If BLN_COMBOS = False Then Exit Sub
        Try
            Dim LID_COMBO As Long = LNG_FILTRO(COMBO_FORMATO(Me.CMB_ID_OPTOMETRIA))
            ' An ID of zero or less leaves the four boxes as they were instead of clearing them.
            ' Each box is filled by its own query on the same row, scoped to the logged-in user.
            If LID_COMBO > 0 Then
                TXT_ALTURA_OD.Text = STR_SCALAR("SELECT ALTURA_UD FROM TBL_CLIENTES_OPTOMETRIA WHERE ID = " & LID_COMBO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                TXT_ALTURA_OI.Text = STR_SCALAR("SELECT ALTURA_UE FROM TBL_CLIENTES_OPTOMETRIA WHERE ID = " & LID_COMBO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                TXT_CENTROS_OD.Text = STR_SCALAR("SELECT CENTROS_UD FROM TBL_CLIENTES_OPTOMETRIA WHERE ID = " & LID_COMBO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                TXT_CENTROS_OI.Text = STR_SCALAR("SELECT CENTROS_UE FROM TBL_CLIENTES_OPTOMETRIA WHERE ID = " & LID_COMBO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            End If
        Catch ex As Exception
        End Try
    End Sub


End Class
