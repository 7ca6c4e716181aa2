' Handles the main sales form's events. It saves the current line grid either as an outstanding
' debt or as a budget, applies discounts to grid rows, and finds, opens or adds customers to new
' ticket tabs. It also fetches and starts a remote-support program. Both save routines store a
' reserved ID in the shared LID_LOCAL, insert a header and then one row per grid line, and delete
' what they already inserted before returning False on any failure. Every grid loop stops at
' Rows.Count - 2, leaving out the final grid row. All customer queries are scoped to LID_LOGIN.
Imports System.IO
Imports System
Imports System.Exception

Partial Public Class FRM_PRINCIPAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the WebClient created in CMD_CONTROL_REMOTO_Click for the asynchronous download. Each
    ''' click that downloads replaces it with a new instance.
    ''' </summary>
    Private WithEvents httpclient As System.Net.WebClient

    ''' <summary>
    ''' Records the ticket as a debt: one TBL_DEUDAS header carrying the form total, then one
    ''' TBL_DEUDAS_LINEAS row per grid line linked through LID_LOCAL. Returns False after showing a
    ''' message if any insert fails.
    ''' </summary>
    Function GUARDAR_ACUENTA() As Boolean
        Dim STR_SQL As String = ""
        ' The ID obtained here is used as ID_DEUDA for every line and as the key for the rollback
        ' deletes. The header INSERT itself lists no ID column.
        LID_LOCAL = OBTENER_ID("TBL_DEUDAS", "ID")
        STR_SQL = "INSERT INTO TBL_DEUDAS (ID_USUARIO, FECHA_IMPAGO, ID_CLIENTE, CONCEPTO, IMPORTE, PAGADO, PENDIENTE, COMPLETADO, DEUDA, ELIMINADO)"
        STR_SQL += " VALUES (" & LID_LOGIN & ","
        STR_SQL += SQL_FORMATO(Today.ToShortDateString, 1) & ","
        STR_SQL += COMBO_FORMATO(CMB_CLIENTE) & ","
        ' The concept text takes column 3 of row 0, so only the first grid line's value appears in
        ' it.
        STR_SQL += SQL_FORMATO("IMPORTE A CUENTA: " & _
                               GRID_LINEAS.Item(3, 0).Value.ToString, 6) & ","
        STR_SQL += SQL_FORMATO(TXT_TOTAL.Text, 2) & ","
        ' PAGADO is written as 0 while PENDIENTE repeats the total. The last three literals fill
        ' COMPLETADO, DEUDA and ELIMINADO in that order. COMPLETADO 0 is what the customer-change
        ' handler counts as an open debt.
        STR_SQL += "0,"
        STR_SQL += SQL_FORMATO(TXT_TOTAL.Text, 2) & ","
        STR_SQL += "0,2,0)"
        If SQL_QUERY(STR_SQL) = False Then
            MsgBox("ERROR ACTUALIZANDO LA DEUDA", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' If the grid holds only its final row, no lines are inserted and the header alone is
        ' saved, returning True.
        For I As Integer = 0 To GRID_LINEAS.Rows.Count - 2
            ' The IVA column's text is matched against TBL_AUX_TIPO_IVA descriptions, and the
            ' row's numeric ID, not the text, is stored in the line.
            Dim LID_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 " & _
                " AND DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, I).Value.ToString, 6) & " " & _
                " AND ID_USUARIO = " & LID_LOGIN)

            STR_SQL = " INSERT INTO TBL_DEUDAS_LINEAS (ID_USUARIO, ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA," & _
                " DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO)" & _
                " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(1, I).Value.ToString, 7) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(2, I).Value.ToString, 6) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(3, I).Value.ToString, 6) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(4, I).Value.ToString, 7) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(5, I).Value.ToString, 2) & ","
            STR_SQL += LID_IVA & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(7, I).Value.ToString, 2, 3) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(8, I).Value.ToString, 7) & "," & "0)"
            If SQL_QUERY(STR_SQL) = False Then
                ' Lines from earlier iterations are deleted first and the header after, so no
                ' saved line is left pointing at a removed debt.
                SQL_QUERY("DELETE FROM TBL_DEUDAS_LINEAS WHERE ID_DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                SQL_QUERY("DELETE FROM TBL_DEUDAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Saves a budget in three stages (header, totals, lines). A failure at any stage deletes the
    ''' rows written by the earlier stages before returning False.
    ''' </summary>
    Private Function GUARDAR_PRESUPUESTO() As Boolean
        Dim STR_SQL As String = ""
        Dim STR_NUMERO As String
        LID_LOCAL = OBTENER_ID("TBL_PRESUPUESTOS_CABECERAS", "ID")
        ' Pads the next number to eight digits. For example, 42 becomes "00000042". Right keeps
        ' only the last eight characters, so 123456789 would become "23456789".
        STR_NUMERO = Microsoft.VisualBasic.Right("00000000" & OBTENER_ID("CS_REPORT_PRESUPUESTOS_RESUMEN", "NUMERO").ToString, 8)

        STR_SQL = " INSERT INTO TBL_PRESUPUESTOS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, FECHA_VTO, CLIENTE, ELIMINADO)"
        STR_SQL += " VALUES (" & LID_LOGIN & ","
        STR_SQL += SQL_FORMATO(STR_NUMERO, 6) & ","
        STR_SQL += SQL_FORMATO(Today.ToShortDateString, 1) & ","
        STR_SQL += SQL_FORMATO(Now.ToShortTimeString, 5) & ","
        ' The expiry date is always 15 days after today; a budget made on the 1st expires on the
        ' 16th.
        STR_SQL += SQL_FORMATO(DateAdd(DateInterval.Day, 15, Today).ToShortDateString, 1) & ","
        STR_SQL += COMBO_FORMATO(CMB_CLIENTE) & ",0)"

        If SQL_QUERY(STR_SQL) = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        'Guardamos los importe totales del presupuesto .....
        STR_SQL = "INSERT INTO TBL_PRESUPUESTOS_TOTALES (ID_USUARIO, ID_PRESUPUESTO, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        STR_SQL += " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
        STR_SQL += SQL_FORMATO(TXT_SUMA.Text, 2) & ","
        STR_SQL += SQL_FORMATO(TXT_DTO.Text, 2) & ","
        STR_SQL += SQL_FORMATO(TXT_BASE_IMP.Text, 2) & ","
        STR_SQL += SQL_FORMATO(TXT_IVA.Text, 2) & ","
        STR_SQL += SQL_FORMATO(TXT_TOTAL.Text, 2) & ")"
        If SQL_QUERY(STR_SQL) = False Then
            ' Only the header exists at this point, so it is the only row removed.
            SQL_QUERY("DELETE FROM TBL_PRESUPUESTOS_CABECERAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        'Guardamos las lineas del presupuesto ......
        For I As Integer = 0 To GRID_LINEAS.Rows.Count - 2
            Dim LID_IVA = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 " & _
                " AND DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, I).Value.ToString, 6) & " " & _
                " AND ID_USUARIO = " & LID_LOGIN)

            STR_SQL = " INSERT INTO TBL_PRESUPUESTOS_LINEAS (ID_USUARIO, ID_PRESUPUESTO, ID_REFERENCIA, COD_REFERENCIA,"
            STR_SQL += " DESCRIPCION, CANTIDAD, PRECIO," & _
                " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
            STR_SQL += " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(1, I).Value.ToString, 7) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(2, I).Value.ToString, 6) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(3, I).Value.ToString, 6) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(4, I).Value.ToString, 7) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(5, I).Value.ToString, 2) & ","
            STR_SQL += LID_IVA & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(7, I).Value.ToString, 2, 3) & ","
            STR_SQL += SQL_FORMATO(GRID_LINEAS.Item(8, I).Value.ToString, 7) & ",0)"
            If SQL_QUERY(STR_SQL) = False Then
                ' The undo runs in reverse order of insertion: lines, then totals, then header.
                SQL_QUERY("DELETE FROM TBL_PRESUPUESTOS_LINEAS WHERE ID_PRESUPUESTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                SQL_QUERY("DELETE FROM TBL_PRESUPUESTOS_TOTALES WHERE ID_PRESUPUESTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                SQL_QUERY("DELETE FROM TBL_PRESUPUESTOS_CABECERAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Returns at once while BLN_CARGAR_COMBOS is False, so none of the debt, bond or points checks
    ''' below run then.
    ''' </summary>
    Private Sub CMB_CLIENTE_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_CLIENTE.SelectedValueChanged
        If BLN_CARGAR_COMBOS = False Then Exit Sub
        Dim STR_SQL As String = ""

        'Comprobamos en este punto si existen deudas o bonos .... SOLO CAMBIAN SI NO ES EL PRIMER CLIENTE !!
        STR_SQL = "SELECT COUNT(ID) FROM TBL_DEUDAS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_CLIENTE <> " & LID_PRIMER_CLIENTE
        STR_SQL += " AND ELIMINADO = 0 AND COMPLETADO = 0 AND ID_USUARIO = " & LID_LOGIN
        If LNG_SCALAR(STR_SQL) > 0 Then
            Dim LID_DEUDAS As Long
            ' Runs the same count query again to keep the figure for the message text.
            LID_DEUDAS = LNG_SCALAR(STR_SQL)
            STR_SQL = "SELECT SUM(PENDIENTE) FROM TBL_DEUDAS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE)
            STR_SQL += " AND ELIMINADO = 0 AND COMPLETADO = 0 AND ID_USUARIO = " & LID_LOGIN
            Dim STR_IMPGR As String
            STR_IMPGR = STR_SCALAR(STR_SQL)
            ' The message appears only when the summed pending amount is positive. Open debts
            ' whose pending sum is zero stay silent.
            If DBL_FILTRO(STR_IMPGR) > 0 Then
                MsgBox("EL CLIENTE SELECCIONADO TIENE " & LID_DEUDAS & " DEUDA(S) POR UN IMPORTE DE " _
                       & STR_FORMATO(STR_IMPGR, 3, 2), MsgBoxStyle.OkOnly)
            End If
        End If

        'Comprobamos en este punto si existen deudas o bonos .... SOLO CAMBIAN SI NO ES EL PRIMER CLIENTE !!
        STR_SQL = "SELECT COUNT(ID) FROM TBL_CLIENTES_BONOS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_CLIENTE <> " & LID_PRIMER_CLIENTE
        STR_SQL += " AND ELIMINADO = 0 AND COMPLETADO = 0 AND ID_USUARIO = " & LID_LOGIN
        ' Unlike debts, the bond message is shown whenever the count is above zero, whatever the
        ' pending sum.
        If LNG_SCALAR(STR_SQL) > 0 Then
            Dim LID_BONOS As Long
            LID_BONOS = LNG_SCALAR(STR_SQL)
            STR_SQL = "SELECT SUM(PENDIENTE) FROM TBL_CLIENTES_BONOS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE)
            STR_SQL += " AND ELIMINADO = 0 AND COMPLETADO = 0 AND ID_USUARIO = " & LID_LOGIN
            Dim STR_IMPGR As String
            STR_IMPGR = STR_SCALAR(STR_SQL, , )
            MsgBox("EL CLIENTE SELECCIONADO TIENE PENDIENTE DE PAGAR " & LID_BONOS & " BONO(S) POR UN IMPORTE DE " _
                       & STR_FORMATO(STR_IMPGR, 3, 2), MsgBoxStyle.OkOnly)
        End If

        ' Both points fields are cleared on every change, so a previous customer's figure is not
        ' left showing when the points block below is skipped.
        TXT_PUNTOS.Text = ""
        TXT_CANJEAR.Text = ""

        ' True only when the PUNTOS value read is nonzero. A customer whose PUNTOS is 0 is treated
        ' the same as a missing one, and no points are summed.
        Dim BLN_EXISTE_CLIENTE As Boolean = LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES WHERE ID = " & _
                                                        COMBO_FORMATO(CMB_CLIENTE) & " AND ID_USUARIO = " & _
                                                            LID_LOGIN) <> 0

        If BLN_PUNTOS = True And BLN_EXISTE_CLIENTE Then
            ' The cutoff lies LNG_VALIDEZ days back. With 30, only unredeemed rows (CANJEO = 0)
            ' dated on or after the day 30 days ago are summed.
            Dim DTM_FECHA As Date = DateAdd(DateInterval.Day, LNG_VALIDEZ * -1, Today)
            STR_SQL = "SELECT SUM(TOTAL) FROM CS_CLIENTES_PUNTOS WHERE CANJEO = 0 AND ID_CLIENTE = " & _
                COMBO_FORMATO(CMB_CLIENTE) & " AND ID_USUARIO = " & LID_LOGIN
            STR_SQL += " AND FECHA >= " & SQL_FORMATO(DTM_FECHA.ToShortDateString, 1)
            Dim STR_IMPORTE As String = STR_SCALAR(STR_SQL)
            TXT_PUNTOS.Text = STR_FORMATO(STR_IMPORTE, 7, 2)
        End If

    End Sub

    Private Sub TXT_AD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_AD.KeyPress
        ' Maps "." to "," and then allows only digits, backspace (code 8), comma, "%" and Ctrl+C
        ' (code 3). Any other key is blanked out.
        If e.KeyChar = "." Then e.KeyChar = ","
        If Not IsNumeric(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not e.KeyChar = "," _
            And Not e.KeyChar = "%" And Not Asc(e.KeyChar) = 3 Then e.KeyChar = ""
        If e.KeyChar = "," Then
            ' A comma is refused as the first character and refused when the text already holds
            ' one, which keeps a single decimal separator.
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
            If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Applies a discount typed in TXT_AD. Text with "%" is written as that percentage into column
    ''' 7 of every line. A plain amount is first converted to a percentage of either the whole
    ''' ticket or the current line, then written to column 7. CALCULAR_TOTALES then recomputes the
    ''' totals.
    ''' </summary>
    Private Sub CMD_AD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AD.Click
        Dim DBL_SUMA_LINEA As Double = 0
        Dim DBL_DESCUENTO As Double = 0
        Dim DBL_SUMA_LINEA_DTO As Double = 0
        Dim BLN_DTO_TOTAL As Boolean = False
        Dim DBL_DTO_UNITARIO As Double

        'REVISAMOS AQUI SI EL DESCUENTO ES EN PORCENTAJE ...
        If TXT_AD.Text.Contains("%") Then
            TXT_AD.Text = TXT_AD.Text.Replace("%", "").Trim
            ' After "%" is stripped, values above 100 are rejected. For example, "15%" writes "15"
            ' into every row.
            If DBL_FILTRO(TXT_AD.Text) > 100 Then
                MsgBox("EL DESCUENTO NO PUEDE VALER MAS DEL 100%", MsgBoxStyle.Exclamation, "ERROR")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If

            For I As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                GRID_LINEAS.Rows(I).Cells.Item(7).Value = STR_FORMATO(TXT_AD.Text, 4, 2)
            Next
            CALCULAR_TOTALES()
            TXT_AD.Text = ""
            Exit Sub
        End If

        'REVISAMOS ANTES QUE EL DESCUENTO SEA INFERIOR AL TOTAL DEL TICKET ......

        If DBL_FILTRO(TXT_AD.Text) = 0 Then
            MsgBox("EL IMPORTE DE DESCUENTO GLOBAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_AD.Focus()
            TXT_AD.Text = ""
            Exit Sub
        End If

        DBL_DESCUENTO = DBL_FILTRO(TXT_AD.Text)

        'OBTENEMOS EL VALOR TOTAL DE LAS LINEAS DE ARTICULOS ....
        CustomMessageBox.PatchMsgBox(New String() {"Aplicar Total", "Aplicar Linea"})
        ' The code treats Yes as the whole ticket and No as the current line. The button label
        ' array above is given in that same order.
        Select Case MsgBox("¿Desea aplicar el descuento en la linea seleccionada o en el total?", MsgBoxStyle.YesNo, "Descuento")
            Case MsgBoxResult.Yes
                BLN_DTO_TOTAL = True
            Case MsgBoxResult.No
                BLN_DTO_TOTAL = False
        End Select


        'COMPROBAMOS SI EL VALOR TOTAL ES IGUAL O SUPERIOR AL DESCUENTO ...
        If BLN_DTO_TOTAL Then
            ' SE TRATA DEL VALOR TOTAL .....
            If DBL_FILTRO(TXT_TOTAL.Text) = 0 Then
                MsgBox("LA SUMA DEL TOTAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                TXT_TOTAL.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If
            ' The whole-ticket base is the sum of quantity times price over all lines except the
            ' final row. TXT_TOTAL only has to be nonzero; it is not used in the comparison.
            DBL_SUMA_LINEA = 0
            For I As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                DBL_SUMA_LINEA += LNG_FILTRO(GRID_LINEAS.Rows(I).Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.Rows(I).Cells(5).Value)
            Next

        Else
            'SE TRATA DEL VALOR DE LA LINEA DONDE ESTAMOS SITUADOS
            DBL_SUMA_LINEA = LNG_FILTRO(GRID_LINEAS.CurrentRow.Cells(4).Value) * DBL_FILTRO(GRID_LINEAS.CurrentRow.Cells(5).Value)

            ' In line mode this check and the one below test the same condition; in whole-ticket
            ' mode only the one below applies.
            If DBL_DESCUENTO > DBL_SUMA_LINEA Then
                MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DE LA LINEA", MsgBoxStyle.Exclamation, "ERROR")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If
        End If

        If DBL_DESCUENTO > DBL_SUMA_LINEA Then
            MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DEL TICKET", MsgBoxStyle.Exclamation, "ERROR")
            TXT_AD.Focus()
            TXT_AD.Text = ""
            Exit Sub
        Else
            'SACAMOS EL DTO REALIZADO EN LA LINEA DE ARTICULOS
            DBL_SUMA_LINEA_DTO = DBL_SUMA_LINEA - DBL_DESCUENTO

            ' SUMA - (SUMA - DTO) equals the discount, so this is discount / base * 100. With a
            ' base of 80 and a discount of 20, the result is 25, written as the percentage in
            ' column 7.
            DBL_DTO_UNITARIO = (DBL_SUMA_LINEA - DBL_SUMA_LINEA_DTO) / DBL_SUMA_LINEA * 100

            If BLN_DTO_TOTAL Then
                For I As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                    GRID_LINEAS.Rows(I).Cells.Item(7).Value = STR_FORMATO(DBL_DTO_UNITARIO.ToString, 4, 3)
                Next
            Else
                GRID_LINEAS.CurrentRow.Cells.Item(7).Value = STR_FORMATO(DBL_DTO_UNITARIO.ToString, 4, 3)
            End If

            ' The totals are derived from the column 7 percentages just written, so this call must
            ' come after the loop.
            CALCULAR_TOTALES()

            TXT_AD.Text = ""

        End If
    End Sub

    Private Sub CMB_CLIENTE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CMB_CLIENTE.KeyDown
        Dim STR_SQL As String = ""
        ' F2 searches customers whose name contains the typed text. Single quotes are doubled
        ' before the text is placed in the LIKE pattern.
        Select Case e.KeyCode
            Case Keys.F2
                ' When BLN_SEG(INT_BLNSEG.DATOSCLIENTES) is True, the phone, mobile and email columns are masked in the
                ' search results.
                If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = True Then
                    STR_SQL = " Select ID, NOM As NOMBRE, '*******' AS TELEFONO, '*******' AS MOVIL, '*******' AS EMAIL "
                Else
                    STR_SQL = " SELECT ID, NOM AS NOMBRE, TELEFONO, MOVIL, EMAIL "
                End If

                STR_SQL += " FROM CS_CLIENTES WHERE ELIMINADO = 0 AND NOM LIKE '%" & CMB_CLIENTE.Text.Replace("'", "''") & "%' AND ID_USUARIO = " & LID_LOGIN
                ' ID_BUSCADO is read after FICHA returns. A value of 0 or less leaves the combo as
                ' it was.
                FRM_SELECCION.FICHA(STR_SQL, "BUSCAR CLIENTE")

                Dim LID_BUSCADO As Long
                LID_BUSCADO = FRM_SELECCION.ID_BUSCADO

                If LID_BUSCADO > 0 Then
                    Dim STR_NOMBRE As String
                    STR_NOMBRE = STR_SCALAR("SELECT NOM FROM CS_CLIENTES WHERE ID = " & LID_BUSCADO & " AND ID_USUARIO = " & LID_LOGIN)
                    ' The value is set first to select the customer, then the text is overwritten
                    ' with the stored name.
                    CMB_CLIENTE.SelectedValue = LID_BUSCADO
                    CMB_CLIENTE.Text = STR_NOMBRE
                End If

        End Select
    End Sub

    Private Sub CMB_CLIENTE_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CMB_CLIENTE.MouseClick
        ' The static timestamp persists between clicks to detect a double click. The 1900 date
        ' marks that no click has been seen yet.
        Static TIME_ELAPSED As Date = "01/01/1900"
        If TIME_ELAPSED.Date = "01/01/1900" Then
            TIME_ELAPSED = Date.Now
        Else
            ' Opens the customer record only when this click comes within 500 ms of the previous
            ' one. Clicks at t and t+300 ms open it; a click at t+700 ms only updates the
            ' timestamp.
            If Date.Now.AddMilliseconds(-500) < TIME_ELAPSED Then
                Dim LID_BUSCADO As Long
                LID_BUSCADO = COMBO_FORMATO(CMB_CLIENTE)
                If LID_BUSCADO > 1 Then 'NO QUIERO TOCAR EL PRIMER CLIENTE EN LA FICHA .....
                    Dim FRM_CLIENTES_DETALLES As New FRM_CLIENTES_DETALLE
                    FRM_CLIENTES_DETALLES.Ficha(1, LID_BUSCADO)

                    'LLENAMOS EL COMBO DEL CLIENTE .......
                    LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, True)
                    CMB_CLIENTE.SelectedValue = LID_BUSCADO
                    If CMB_CLIENTE.Text = "" Then CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
                End If
            End If
            TIME_ELAPSED = Date.Now
        End If
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        'COMPROBAMOS QUE NO TENEMOS MAS DE UN TICKET ABIERTO .....

        If TAB_PRINCIPAL.TabPages.Count > 1 Then
            ' With more than one tab open, answering No cancels the exit. With a single tab, the
            ' application closes without asking.
            If MsgBox("SE HA DETECTADO MAS DE UN TICKET ABIERTO. ¿DESEA SALIR IGUALMENTE?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If


        FRM_MAIN.SALIR_APLICACION()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        FRM_ACERCADE.ShowDialog()
    End Sub

    ''' <summary>
    ''' The button stays disabled until the support program exits or an error occurs. A soporte.exe
    ''' already in the startup folder is run directly, with no download.
    ''' </summary>
    Private Sub CMD_CONTROL_REMOTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CONTROL_REMOTO.Click
        CMD_CONTROL_REMOTO.Enabled = False
        If File.Exists(Application.StartupPath & "\" & "soporte.exe") Then
            Downloaded()
            Exit Sub
        End If

        Const strRemoteSupportURI As String = "https://download.teamviewer.com/download/TeamViewerQS_es.exe"
        Dim fichero As String = Application.StartupPath & "\" & "soporte.exe"

        Try
            ' Adds TLS 1.2 to the enabled protocols with Or, keeping any already set.
            Net.ServicePointManager.SecurityProtocol = Net.ServicePointManager.SecurityProtocol Or Net.SecurityProtocolType.Tls12
            httpclient = New Net.WebClient()
            ' Downloaded runs when the download completes, whatever the outcome. If starting the
            ' file then throws, its Catch re-enables the button.
            AddHandler httpclient.DownloadFileCompleted, AddressOf Downloaded
            httpclient.DownloadFileAsync(New Uri(strRemoteSupportURI), fichero)
        Catch ex As Exception
            CMD_CONTROL_REMOTO.Enabled = True
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' EnableRaisingEvents is needed for Exited to fire. SynchronizingObject = Me raises it on the
    ''' form's thread, so myProcess_Exited can touch the button directly.
    ''' </summary>
    Private Sub Downloaded()
        Try
            Dim myProcess As Process = New Process()
            myProcess.StartInfo.FileName = Application.StartupPath & "\" & "soporte.exe"
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            myProcess.EnableRaisingEvents = True
            myProcess.SynchronizingObject = Me
            AddHandler myProcess.Exited, AddressOf myProcess_Exited
            myProcess.Start()
        Catch ex As Exception
            CMD_CONTROL_REMOTO.Enabled = True
        End Try
    End Sub

    Private Sub myProcess_Exited(sender As Object, e As EventArgs)
        CMD_CONTROL_REMOTO.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens a new ticket tab for a customer chosen by name. An empty entry or "TPV" in any letter
    ''' case cancels before the search.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim STR_SQL As String = ""
        Dim STR_NOMBRE As String
        STR_NOMBRE = InputBox("ESPECIFIQUE EL NOMBRE DEL CLIENTE DEL TICKET")
        If STR_NOMBRE = "" Or STR_NOMBRE.ToUpper = "TPV" Then Exit Sub
        STR_NOMBRE = STR_NOMBRE.ToUpper.Trim

        If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = True Then
            STR_SQL = " SELECT ID, NOM AS NOMBRE, '*******' AS TELEFONO, '*******' AS MOVIL, '*******' AS EMAIL "
        Else
            STR_SQL = " SELECT ID, NOM AS NOMBRE, TELEFONO, MOVIL, EMAIL "
        End If
        STR_SQL += " FROM CS_CLIENTES WHERE ELIMINADO = 0 AND NOM LIKE '%" & STR_NOMBRE.Replace("'", "''") & "%' AND ID_USUARIO = " & LID_LOGIN
        FRM_SELECCION.FICHA(STR_SQL, "BUSCAR CLIENTE")

        Dim LID_BUSCADO As Long
        LID_BUSCADO = FRM_SELECCION.ID_BUSCADO

        If LID_BUSCADO > 0 Then
            Dim STR_NOMBRE_ENC As String
            STR_NOMBRE_ENC = STR_SCALAR("SELECT NOM FROM CS_CLIENTES WHERE ID = " & LID_BUSCADO)
            ' The tab caption shows at most the first 15 characters of the customer name.
            Dim TP As New TabPage(Microsoft.VisualBasic.Left(STR_NOMBRE_ENC, 15))
            Dim PAGE As New TP_PRINCIPAL
            ' CLIENTE is set before the page is added and its tab selected.
            PAGE.CLIENTE = LID_BUSCADO
            TP.Controls.Add(PAGE)
            TP.ForeColor = Color.FromArgb(0, 0, 64)
            TAB_PRINCIPAL.TabPages.Add(TP)

            TAB_PRINCIPAL.SelectedTab = TP
        End If
    End Sub


End Class
