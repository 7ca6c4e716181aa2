' Saves sale records and handles the customer and discount events of the TP_PRINCIPAL control. The
' save functions build INSERT statements from the customer combo, the total text boxes and the
' rows of GRID_LINEAS, and run them through SQL_QUERY. When a later step fails, they delete the
' rows already written under the same id and return False. GUARDAR_ACUENTA and GUARDAR_PRESUPUESTO
' put the new header id in the shared field LID_LOCAL, and GUARDAR_PUNTOS writes that same field
' as ID_FACTURA, so points refer to whichever record was saved last. The events warn about a
' chosen customer's open debts and vouchers, show the customer's valid points, filter discount
' keystrokes and turn a percentage or an amount into per-line discounts. They also open a customer
' search on F2 and the customer form on a double click.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class TP_PRINCIPAL
    Inherits System.Windows.Forms.UserControl

#Region "GUARDAR/IMPRIMIR"
    ''' <summary>
    ''' Returns True without writing anything when points are off (BLN_PUNTOS), the customer's
    ''' PUNTOS flag is zero or the total is zero or less. Only a failed insert makes it return
    ''' False, so callers can treat "nothing to award" as success.
    ''' </summary>
    Private Function GUARDAR_PUNTOS() As Boolean
        Dim LID_CLIENTE As Long
        Dim BLN_TARJETA_PUNTOS As Boolean
        Dim DBL_TOTAL_FACTURA As Double
        Dim DBL_EUROS As Double
        Dim LNG_PUNTOS As Long
        Dim LNG_PUNTOS_VENTA As Long
        Dim STR_SQL As String

        LID_CLIENTE = COMBO_FORMATO(CMB_CLIENTE)
        ' The customer's PUNTOS column acts as a points-card flag here: any non-zero value counts
        ' as having a card.
        BLN_TARJETA_PUNTOS = (LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES WHERE ID = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "") <> 0)
        DBL_TOTAL_FACTURA = DBL_FILTRO(TXT_TOTAL.Text)
        If BLN_PUNTOS = False Or BLN_TARJETA_PUNTOS = False Or DBL_TOTAL_FACTURA <= 0 Then
            Return True
        End If

        ' DBL_EUROS and LNG_PUNTOS set the earning rate, LNG_PUNTOS points per DBL_EUROS of sale,
        ' read for the logged-in user.
        DBL_EUROS = DBL_SCALAR("SELECT EUROS FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN)
        LNG_PUNTOS = LNG_SCALAR("SELECT PUNTOS FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN, "", "")
        ' Leaving when either value is zero also keeps the division below from using a zero
        ' divisor.
        If DBL_EUROS = 0 Or LNG_PUNTOS = 0 Then
            Return True
        End If

        ' Example: a total of 45 at 10 euros per 2 points gives 45 / 10 * 2 = 9. LNG_FILTRO turns
        ' the quotient into the Long count that is stored.
        LNG_PUNTOS_VENTA = LNG_FILTRO(DBL_TOTAL_FACTURA / DBL_EUROS * LNG_PUNTOS)

        ' A sale too small to reach one point writes no row.
        If LNG_PUNTOS_VENTA = 0 Then
            Return True
        End If

        STR_SQL = "INSERT INTO TBL_CLIENTES_PUNTOS (ID_USUARIO, ID_FACTURA, FECHA, PUNTOS, PUNTOS_USADOS, USADOS, CANJEO, ELIMINADO) VALUES ("
        ' ID_FACTURA takes LID_LOCAL, the id left by the last save method in this class that set
        ' it.
        STR_SQL = STR_SQL & LID_LOGIN & "," & LID_LOCAL & "," & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
        ' New rows start with PUNTOS_USADOS, USADOS, CANJEO and ELIMINADO at 0. The points total
        ' in CMB_CLIENTE_SelectedValueChanged counts only rows with CANJEO = 0.
        STR_SQL = STR_SQL & LNG_PUNTOS_VENTA & ",0,0,0,0)"
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR AÑADIENDO LINEA DE PUNTOS")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Records the sale as an on-account debt: one TBL_DEUDAS header, then one TBL_DEUDAS_LINEAS
    ''' row per grid line.
    ''' </summary>
    Public Function GUARDAR_ACUENTA() As Boolean
        Dim STR_SQL As String
        STR_SQL = ""
        ' The id from OBTENER_ID is kept in LID_LOCAL and used as ID_DEUDA for every line and in
        ' the cleanup deletes. The INSERT names no ID column, so the lines point at this header
        ' only when that id matches the one the database gives the new row.
        LID_LOCAL = OBTENER_ID("TBL_DEUDAS", "ID")

        STR_SQL = "INSERT INTO TBL_DEUDAS (ID_USUARIO, FECHA_IMPAGO, ID_CLIENTE, CONCEPTO, IMPORTE, PAGADO, PENDIENTE, COMPLETADO, DEUDA, ELIMINADO)"
        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
        STR_SQL = STR_SQL & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
        STR_SQL = STR_SQL & COMBO_FORMATO(CMB_CLIENTE) & ","
        ' The concept text uses column 3, the description, of the first grid row only.
        STR_SQL = STR_SQL & SQL_FORMATO("IMPORTE A CUENTA: " & GRID_LINEAS.Item(3, 0).Value.ToString, 6, 2) & ","
        ' IMPORTE and PENDIENTE both take the full total and PAGADO is 0, so the whole amount
        ' starts as pending. COMPLETADO = 0 makes the debt count in the warning shown when this
        ' customer is selected.
        STR_SQL = STR_SQL & SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ",0,"
        STR_SQL = STR_SQL & SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ",0,2,0)"
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ACTUALIZANDO LA DEUDA", MsgBoxStyle.Exclamation)
            Return False
        End If

        Dim L As Integer
        ' The loop stops at Rows.Count - 2, leaving out the grid's last row. With 4 rows it saves
        ' indices 0 to 2.
        For L = 0 To GRID_LINEAS.Rows.Count - 2
            Dim LID_IMPUESTO As Long
            ' The VAT description in column 6 is mapped to its TBL_AUX_TIPO_IVA id, and the id,
            ' not the text, is stored as IVA.
            LID_IMPUESTO = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, L).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            STR_SQL = " INSERT INTO TBL_DEUDAS_LINEAS (ID_USUARIO, ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
            STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
            ' Grid columns map as follows: 1 reference id, 2 code, 3 description, 4 quantity, 5
            ' price, 7 discount, 8 employee.
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(1, L).Value.ToString, 7, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(2, L).Value.ToString, 6, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(3, L).Value.ToString, 6, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(4, L).Value.ToString, 7, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(5, L).Value.ToString, 2, 2) & ","
            STR_SQL = STR_SQL & LID_IMPUESTO & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(7, L).Value.ToString, 2, 3) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(8, L).Value.ToString, 7, 2) & ",0)"
            ' A failure removes the header and earlier lines, then returns False.
            If SQL_QUERY(STR_SQL, "", "") = False Then
                SQL_QUERY("DELETE FROM TBL_DEUDAS_LINEAS WHERE ID_DEUDA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                SQL_QUERY("DELETE FROM TBL_DEUDAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DE LA DEUDA ...", MsgBoxStyle.Exclamation)
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Saves the sale as a quote in three tables: header, totals, then lines. When a step fails,
    ''' the tables written before it are deleted.
    ''' </summary>
    Private Function GUARDAR_PRESUPUESTO() As Boolean
        Dim STR_SQL As String
        STR_SQL = ""
        ' LID_LOCAL receives the header id and becomes ID_PRESUPUESTO for the totals and line
        ' rows.
        LID_LOCAL = OBTENER_ID("TBL_PRESUPUESTOS_CABECERAS", "ID")
        Dim LSTR_NUMERO As String
        ' The quote number is left-padded to 8 digits. Example: 123 gives "00000000123", and the
        ' rightmost 8 characters leave "00000123". A number longer than 8 digits would lose its
        ' leading digits.
        LSTR_NUMERO = Strings.Right("00000000" & OBTENER_ID("CS_REPORT_PRESUPUESTOS_RESUMEN", "NUMERO").ToString, 8)

        STR_SQL = " INSERT INTO TBL_PRESUPUESTOS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, FECHA_VTO, CLIENTE, ELIMINADO)"
        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
        STR_SQL = STR_SQL & SQL_FORMATO(LSTR_NUMERO, 6, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(Now.ToShortTimeString, 5, 2) & ","
        ' FECHA_VTO is always today plus 15 days.
        STR_SQL = STR_SQL & SQL_FORMATO(DateAdd(DateInterval.Day, 15, Today).ToShortDateString, 1, 2) & ","
        STR_SQL = STR_SQL & COMBO_FORMATO(CMB_CLIENTE) & ",0)"
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        STR_SQL = "INSERT INTO TBL_PRESUPUESTOS_TOTALES (ID_USUARIO, ID_PRESUPUESTO, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
        STR_SQL = STR_SQL & SQL_FORMATO(TXT_SUMA.Text, 2, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(TXT_DTO.Text, 2, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(TXT_BASE_IMP.Text, 2, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(TXT_IVA.Text, 2, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(TXT_TOTAL.Text, 2, 2) & ")"
        If SQL_QUERY(STR_SQL, "", "") = False Then
            ' Only the header is removed here, because no totals or lines exist yet at this point.
            SQL_QUERY("DELETE FROM TBL_PRESUPUESTOS_CABECERAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        Dim l As Integer
        For l = 0 To GRID_LINEAS.Rows.Count - 2
            Dim LID_IMPUESTO As Long
            LID_IMPUESTO = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DESCRIPCION = " & SQL_FORMATO(GRID_LINEAS.Item(6, l).Value.ToString, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            STR_SQL = " INSERT INTO TBL_PRESUPUESTOS_LINEAS (ID_USUARIO, ID_PRESUPUESTO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
            STR_SQL = STR_SQL & " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
            STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & "," & LID_LOCAL & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(1, l).Value.ToString, 7, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(2, l).Value.ToString, 6, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(3, l).Value.ToString, 6, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(4, l).Value.ToString, 7, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(5, l).Value.ToString, 2, 2) & ","
            STR_SQL = STR_SQL & LID_IMPUESTO & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(7, l).Value.ToString, 2, 3) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(GRID_LINEAS.Item(8, l).Value.ToString, 7, 2) & ",0)"
            If SQL_QUERY(STR_SQL, "", "") = False Then
                ' Cleanup goes from children to header: lines, then totals, then the header row.
                SQL_QUERY("DELETE FROM TBL_PRESUPUESTOS_LINEAS WHERE ID_PRESUPUESTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                SQL_QUERY("DELETE FROM TBL_PRESUPUESTOS_TOTALES WHERE ID_PRESUPUESTO = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                SQL_QUERY("DELETE FROM TBL_PRESUPUESTOS_CABECERAS WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL PRESUPUESTO ...", MsgBoxStyle.Exclamation)
                Return False
            End If
        Next
        Return True
    End Function
#End Region
#Region "EVENTOS"
    ''' <summary>
    ''' Runs when the selected customer changes. It shows open debts and vouchers, then fills
    ''' TXT_PUNTOS with the points still valid.
    ''' </summary>
    Private Sub CMB_CLIENTE_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CMB_CLIENTE.SelectedValueChanged
        ' Nothing is queried or shown while BLN_CARGAR_COMBOS is False.
        If BLN_CARGAR_COMBOS = False Then Exit Sub

        Dim SQL As String
        ' The customer in LID_PRIMER_CLIENTE is left out of the count, so selecting that customer
        ' never triggers the debt warning.
        SQL = "SELECT COUNT(ID) FROM TBL_DEUDAS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_CLIENTE <> " & LID_PRIMER_CLIENTE
        SQL = SQL & " AND ELIMINADO = 0 AND COMPLETADO = 0 AND ID_USUARIO = " & LID_LOGIN
        If LNG_SCALAR(SQL, "", "") > 0 Then
            Dim LNG_DEUDAS As Long
            LNG_DEUDAS = LNG_SCALAR(SQL, "", "")
            ' The sum has no LID_PRIMER_CLIENTE filter, but it only runs after the filtered count
            ' above is positive.
            SQL = "SELECT SUM(PENDIENTE) FROM TBL_DEUDAS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE)
            SQL = SQL & " AND ELIMINADO = 0 AND COMPLETADO = 0 AND ID_USUARIO = " & LID_LOGIN
            Dim STR_DEUDA As String
            STR_DEUDA = STR_SCALAR(SQL, "", "")
            ' The message appears only when the pending sum is above zero, so open debts with
            ' nothing pending stay silent.
            If DBL_FILTRO(STR_DEUDA) > 0 Then
                MsgBox("EL CLIENTE SELECCIONADO TIENE " & LNG_DEUDAS & " DEUDA(S)" & " POR UN IMPORTE DE " & STR_FORMATO(STR_DEUDA, 3, 2))
            End If
        End If

        SQL = "SELECT COUNT(ID) FROM TBL_CLIENTES_BONOS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_CLIENTE <> " & LID_PRIMER_CLIENTE
        SQL = SQL & " AND ELIMINADO = 0 AND COMPLETADO = 0 AND ID_USUARIO = " & LID_LOGIN
        ' Unlike the debt check, the voucher message appears whenever the count is positive,
        ' without testing the pending sum.
        If LNG_SCALAR(SQL, "", "") > 0 Then
            Dim LNG_DEUDAS As Long
            LNG_DEUDAS = LNG_SCALAR(SQL, "", "")
            Dim STR_DEUDA As String
            STR_DEUDA = STR_SCALAR("SELECT SUM(PENDIENTE) FROM TBL_CLIENTES_BONOS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ELIMINADO = 0 AND COMPLETADO = 0 AND ID_USUARIO = " & LID_LOGIN, "", "")
            MsgBox("EL CLIENTE SELECCIONADO TIENE PENDIENTE DE PAGAR " & LNG_DEUDAS & " BONO(S)" & " POR UN IMPORTE DE " & STR_FORMATO(STR_DEUDA, 3, 2))
        End If

        ' Both points boxes are cleared first, so a customer without points, or with points
        ' switched off, shows them empty.
        TXT_PUNTOS.Text = ""
        TXT_CANJEAR.Text = ""
        Dim BLN_PTS As Boolean
        BLN_PTS = (LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES WHERE ID = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_USUARIO = " & LID_LOGIN, "", "") <> 0)
        If BLN_PUNTOS And BLN_PTS Then
            Dim FEC_DESDE As Date
            ' Only points dated within the last LNG_VALIDEZ days count. Example: with 365, rows
            ' dated on or after one year before today are summed.
            FEC_DESDE = DateAdd(DateInterval.Day, (LNG_VALIDEZ * -1), Today)
            SQL = "SELECT SUM(TOTAL) FROM CS_CLIENTES_PUNTOS WHERE CANJEO = 0 AND ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE)
            SQL = SQL & " AND ID_USUARIO = " & LID_LOGIN
            SQL = SQL & " AND FECHA >= " & SQL_FORMATO(FEC_DESDE.ToShortDateString, 1, 2)
            TXT_PUNTOS.Text = STR_FORMATO(STR_SCALAR(SQL, "", ""), 7, 2)
        End If
    End Sub

    ''' <summary>
    ''' Limits TXT_AD to digits, one comma, '%', backspace (8) and Ctrl+C (3). Setting KeyChar to
    ''' Chr(0) cancels a key.
    ''' </summary>
    Private Sub TXT_AD_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles TXT_AD.KeyPress
        ' A typed period is turned into a comma before the checks, so both keys enter the decimal
        ' separator.
        If e.KeyChar = "." Then e.KeyChar = ","c
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(8) And e.KeyChar <> ","c And e.KeyChar <> "%"c And e.KeyChar <> ChrW(3) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = ","c Then
            ' A comma is refused as the first character or when the text already holds one.
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = Chr(0)
            If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With '%' in TXT_AD, the value is written as the discount (column 7) of every line. Otherwise
    ''' the amount is turned into the percentage it represents, for the whole ticket or for the
    ''' current row.
    ''' </summary>
    Private Sub CMD_AD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AD.Click
        Dim DBL_LINEA, DBL_DESCUENTO, DBL_SUMA_NETO, DBL_DTO_GLOBAL As Double
        Dim LI As Integer
        Dim BLN_EXISTE As Boolean
        BLN_EXISTE = False
        'COMPROBAR QUE EL DESCUENTO ES GLOBAL O EN LINEAS
        If TXT_AD.Text.Contains("%") Then
            'DESCUENTO EN LINEAS
            TXT_AD.Text = TXT_AD.Text.Replace("%", "").Trim
            ' Percentages above 100 are refused and the box is cleared.
            If DBL_FILTRO(TXT_AD.Text) > 100 Then
                MsgBox("EL DESCUENTO NO PUEDE VALER MAS DEL 100%", MsgBoxStyle.Exclamation, "ERROR")
                TXT_AD.Focus()
                TXT_AD.Text = ""
                Exit Sub
            End If
            ' Every line except the grid's last row gets the same percentage, and CALCULAR_TOTALES
            ' then recomputes the totals from the grid.
            For LI = 0 To GRID_LINEAS.Rows.Count - 2
                GRID_LINEAS.Rows(LI).Cells.Item(7).Value = STR_FORMATO(TXT_AD.Text, 4, 2)
            Next
            CALCULAR_TOTALES()
            TXT_AD.Text = ""
        Else
            'DESCUENTO GLOBAL
            If DBL_FILTRO(TXT_AD.Text) = 0 Then
                MsgBox("EL IMPORTE DE DESCUENTO GLOBAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                TXT_AD.Focus()
                TXT_AD.Text = ""
            Else
                DBL_DESCUENTO = DBL_FILTRO(TXT_AD.Text)
                ' The relabelled buttons are passed in the same order as Yes and No below: Yes
                ' spreads the discount over the whole ticket, and No applies it to the current
                ' row.
                MOD_PANTALLAS.CustomMessageBox.PatchMsgBox({"Aplicar Total", "Aplicar Linea"})
                Select Case MsgBox("¿Desea aplicar el descuento en la linea seleccionada o en el total?", MsgBoxStyle.YesNo, "Descuento")
                    Case MsgBoxResult.Yes : BLN_EXISTE = True
                    Case MsgBoxResult.No : BLN_EXISTE = False
                End Select
                If BLN_EXISTE Then
                    'COMPROBANDO QUE EL DESCUENTO ES MENOR QUE EL TOTAL GLOBAL DE LA FACTURA
                    If DBL_FILTRO(TXT_TOTAL.Text) = 0 Then
                        MsgBox("LA SUMA DEL TOTAL NO PUEDE VALER 0... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                        TXT_TOTAL.Focus()
                        TXT_AD.Text = ""
                        Exit Sub
                    Else
                        DBL_LINEA = 0
                        For LI = 0 To GRID_LINEAS.Rows.Count - 2
                            ' DBL_LINEA adds quantity × price over all lines, before any discount.
                            ' Quantity goes through LNG_FILTRO, price through DBL_FILTRO.
                            DBL_LINEA = DBL_LINEA + ((LNG_FILTRO(CStr(GRID_LINEAS.Rows(LI).Cells.Item(4).Value))) * (DBL_FILTRO(CStr(GRID_LINEAS.Rows(LI).Cells.Item(5).Value))))
                        Next
                    End If
                Else
                    ' For a single line, the base is the current row's quantity × price.
                    DBL_LINEA = LNG_FILTRO(CStr(GRID_LINEAS.CurrentRow.Cells.Item(4).Value)) * (DBL_FILTRO(CStr(GRID_LINEAS.CurrentRow.Cells.Item(5).Value)))
                    'COMPROBANDO QUE EL DESCUENTO ES MENOR QUE EL TOTAL DEL REGISTRO
                    If DBL_DESCUENTO > DBL_LINEA Then
                        MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DE LA LINEA", MsgBoxStyle.Exclamation, "ERROR")
                        TXT_AD.Focus()
                        TXT_AD.Text = ""
                        Exit Sub
                    End If
                End If
                ' This check holds the whole-ticket case to the undiscounted sum. In the line case
                ' it repeats the check above, and it also means a zero base is refused for any
                ' positive discount before the division.
                If DBL_DESCUENTO > DBL_LINEA Then
                    MsgBox("EL DESCUENTO NO PUEDE VALER MAS QUE EL IMPORTE DEL TICKET", MsgBoxStyle.Exclamation, "ERROR")
                    TXT_AD.Focus()
                    TXT_AD.Text = ""
                Else
                    DBL_SUMA_NETO = DBL_LINEA - DBL_DESCUENTO
                    ' The amount is turned into a percentage of the base. Example: base 50 and
                    ' discount 10 give a net of 40, and 100 - (40 / 50) * 100 = 20%.
                    DBL_DTO_GLOBAL = 100 - (DBL_SUMA_NETO / DBL_LINEA) * 100
                    If BLN_EXISTE Then
                        For LI = 0 To GRID_LINEAS.Rows.Count - 2
                            ' When applied to the total, the same percentage goes on every line,
                            ' so the ticket as a whole drops by the amount entered.
                            GRID_LINEAS.Rows(LI).Cells.Item(7).Value = STR_FORMATO(DBL_DTO_GLOBAL.ToString, 4, 3)
                        Next
                    Else
                        GRID_LINEAS.CurrentRow.Cells.Item(7).Value = STR_FORMATO(DBL_DTO_GLOBAL.ToString, 4, 3)
                    End If
                    CALCULAR_TOTALES()
                    TXT_AD.Text = ""
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' On F2, opens a search for customers whose name contains the combo text, then selects the
    ''' chosen customer in CMB_CLIENTE.
    ''' </summary>
    Private Sub CMB_CLIENTE_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CMB_CLIENTE.KeyDown
        Dim comparar_inicio As Boolean = True
        Dim I As Long
        Dim SQL As String = ""
        Select Case e.KeyCode
            Case Keys.F2
                ' When BLN_SEG(INT_BLNSEG.DATOSCLIENTES) is True, phone, mobile and email are masked. comparar_inicio is
                ' always True, so the inner test is the same one.
                If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = False Then
                    SQL = " SELECT ID, NOM AS NOMBRE, TELEFONO, MOVIL, EMAIL "
                Else
                    If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = comparar_inicio Then
                        SQL = " SELECT ID, NOM AS NOMBRE, '*******' AS TELEFONO, '*******' AS MOVIL, '*******' AS EMAIL "
                    End If
                End If
                ' Single quotes in the typed text are doubled so the text stays inside the LIKE
                ' literal.
                SQL = SQL & " FROM CS_CLIENTES WHERE ELIMINADO = 0 AND NOM LIKE '%" & CMB_CLIENTE.Text.Replace("'", "''") & "%' AND ID_USUARIO = " & LID_LOGIN
                FRM_SELECCION.FICHA(SQL, "BUSCAR CLIENTE")
                ' ID_BUSCADO is read after FICHA has run. A value of 0 or less leaves the combo
                ' unchanged.
                I = FRM_SELECCION.ID_BUSCADO
                If I > 0 Then
                    Dim STR_COMBO As String
                    STR_COMBO = STR_SCALAR("SELECT NOM FROM CS_CLIENTES WHERE ID = " & I & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    CMB_CLIENTE.SelectedValue = I
                    ' Text is set to the stored name after SelectedValue, so the combo shows the
                    ' exact name even if the user had typed part of it.
                    CMB_CLIENTE.Text = STR_COMBO
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Treats two clicks within 500 ms as a double click. It then opens the selected customer's
    ''' detail form, reloads the combo and selects the customer again.
    ''' </summary>
    Private Sub CMB_CLIENTE_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CMB_CLIENTE.MouseClick
        ' Static keeps tm between calls. The 1900 date marks "no click yet", so the first click
        ' only records its time.
        Static tm As DateTime = "01/01/1900"
        If tm.Date = "01/01/1900" Then
            tm = Date.Now
        Else
            If Date.Now.AddMilliseconds(-500.0) < tm Then
                Dim IND As Long
                IND = COMBO_FORMATO(CMB_CLIENTE)
                ' Only ids above 1 open the detail form.
                If IND > 1 Then
                    Dim FRM As New FRM_CLIENTES_DETALLE

                    FRM.Ficha(1, IND)
                    ' The combo is refilled after the form closes so edits made there show, then
                    ' the same id is selected again.
                    LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, True)
                    CMB_CLIENTE.SelectedValue = IND
                    ' An empty text means the id was not found after the reload, so the selection
                    ' falls back to LID_PRIMER_CLIENTE.
                    If CMB_CLIENTE.Text = "" Then
                        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
                    End If
                End If
            End If
            ' Every click after the first stores its time, so the next click is compared with this
            ' one.
            tm = Date.Now()
        End If
    End Sub


    ''' <summary>
    ''' Asks for confirmation, then closes the current tab through FRM_PRINCIPAL.ELIMINAR_PESTAÑA.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show("¿DESEA CERRAR ESTA PESTAÑA?", "CONFIRMAR", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            FRM_PRINCIPAL.ELIMINAR_PESTAÑA()
        End If
    End Sub
#End Region
End Class
