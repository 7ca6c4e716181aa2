Option Explicit On

Partial Public Class FRM_IMPAGADOS_DETALLE_OPTICA
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Builds and stores a ticket (LID_TIPO 2, the default) or an invoice (LID_TIPO 1) for the
    ''' unpaid debt in LID_LOCAL. It writes the header, then the totals, then one row per grid line,
    ''' then the payments. It returns False at the first step that fails and True once every step
    ''' has run. LID_FACTURA is left holding the saved header ID.
    ''' </summary>
    Private Function GUARDAR_FACTURA(Optional ByVal LID_TIPO As Long = 2) As Boolean
        Dim STR_SQL As String = ""
        Dim PREFIJO As String = ""


        ' Takes the latest expense date recorded against this debt for the logged-in user, so the
        ' document is dated with the last payment.
        STR_SQL = "SELECT MAX(FECHA) FROM TBL_GASTOS WHERE IMPAGO = " & LID_LOCAL & " AND ELIMINADO = 0 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN

        Dim FECHA As String = MOD_ACCESO_DATOS.STR_SCALAR(STR_SQL, "", "")

        ' When the scalar lookup comes back empty, no expense matched, so the date chosen in the
        ' form's picker is used instead.
        If FECHA = "" Then
            FECHA = DTP_FECHA.Value.ToShortDateString()
        End If

        LID_FACTURA = MOD_ACCESO_DATOS.OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")


        ' The number comes from the value OBTENER_ID yields for NUMERO over the non-deleted
        ' invoice or ticket rows. It is left-padded with zeros to eight characters, so 42 becomes
        ' 00000042. Any other LID_TIPO leaves PREFIJO empty.
        Select Case LID_TIPO

            Case 1
                PREFIJO = MOD_ACCESO_DATOS.OBTENER_ID("(SELECT * FROM CS_FACTURAS_FACTURA WHERE ELIMINADO = 0) AS A", "NUMERO").ToString().PadLeft(8, CChar("0"))
            Case 2
                PREFIJO = MOD_ACCESO_DATOS.OBTENER_ID("(SELECT * FROM CS_FACTURAS_TICKET WHERE ELIMINADO = 0) AS A", "NUMERO").ToString().PadLeft(8, CChar("0"))
        End Select

        'COMPROBAMOS QUE EXISTE EL FPAGO

        Dim LID_FPAGO As Long = 1
        ' Checks payment methods 1 to 3 in ascending order, and the last one with a positive
        ' expense for this debt wins. If methods 1 and 3 both have rows, LID_FPAGO ends as 3. With
        ' none, it stays 1.
        For xx As Integer = 1 To 3
            STR_SQL = "SELECT COUNT(*) FROM TBL_GASTOS WHERE IMPORTE > 0 AND FPAGO = " & xx & " AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN
            If MOD_ACCESO_DATOS.LNG_SCALAR(STR_SQL, "", "") > 0 Then
                LID_FPAGO = xx
            End If
        Next



        'INICIAMOS LA FACTURA 

        STR_SQL = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO)"
        ' The header's DEUDA column stores LID_LOCAL, which ties the document to the unpaid debt.
        ' The final value 0 is ELIMINADO.
        STR_SQL &= " VALUES (" & MOD_VARIABLES.LID_LOGIN & ","
        STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(PREFIJO, 6, 2) & ","
        STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(FECHA, 1, 2) & ","
        STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(Now.ToShortTimeString, 5, 2) & ","
        STR_SQL &= MOD_OPERACIONES.COMBO_FORMATO(Me.CMB_CLIENTE) & ","
        STR_SQL &= LID_TIPO & ","
        STR_SQL &= LID_FPAGO & ","
        STR_SQL &= LID_LOCAL & ",0)"

        ' Nothing has been written before this insert, so a failure here leaves no partial
        ' document.
        If MOD_ACCESO_DATOS.SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        'OBTENEMOS EL ID REAL DE LA CABECERA INSERTADA
        STR_SQL = "SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS WHERE ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN
        ' The header's real ID is looked up again by user, number, type and debt after the insert.
        ' MAX(ID) picks the newest if the same number was saved twice for this debt.
        STR_SQL &= " AND NUMERO = " & MOD_OPERACIONES.SQL_FORMATO(PREFIJO, 6, 2)
        STR_SQL &= " AND TIPO = " & LID_TIPO & " AND DEUDA = " & LID_LOCAL & " AND ELIMINADO = 0"
        LID_FACTURA = MOD_ACCESO_DATOS.LNG_SCALAR(STR_SQL, "", "")

        ' A zero result means the inserted header could not be found, and saving stops before any
        ' totals or lines refer to it.
        If LID_FACTURA = 0 Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If

        'GUARDAMOS EN LA TABLA LINEAS 

        Dim SUMA As Double = 0, SUMA_LINEA As Double = 0, DTO_OTROS As Double = 0
        Dim BASE_IMP As Double = 0, SUMA_BASE As Double = 0, DESCUENTO As Double = 0
        Dim TOTAL As Double = 0, DEUDA As Double = 0

        ' Accumulates the document totals from every grid row. Each line is quantity times price,
        ' minus its percentage discount. Its tax base is then taken out of that discounted amount,
        ' treating the price as tax-inclusive.
        For xx As Integer = 0 To Me.GRID_LINEAS.Rows.Count - 1
            ' Quantity goes through CLng, so a fractional quantity is rounded to a whole number
            ' before multiplying.
            SUMA_LINEA = CLng(GRID_LINEAS.Rows(xx).Cells(4).Value) * CDbl(GRID_LINEAS.Rows(xx).Cells(5).Value)
            SUMA += SUMA_LINEA
            ' Column 7 holds the discount percentage. For quantity 2 at price 10 with 10, the line
            ' sum is 20 and the discount is 2.
            DESCUENTO = SUMA_LINEA * MOD_OPERACIONES.DBL_FILTRO(CStr(Me.GRID_LINEAS.Rows(xx).Cells(7).Value)) / 100
            DTO_OTROS += DESCUENTO
            ' Column 6 holds the tax description, which DBL_FILTRO turns into the percentage.
            ' Continuing the example at 21, the base is (20 - 2) * 100 / 121, about 14.88.
            BASE_IMP = ((SUMA_LINEA - DESCUENTO) * 100) / (MOD_OPERACIONES.DBL_FILTRO(CStr(Me.GRID_LINEAS.Rows(xx).Cells(6).Value)) + 100)

            SUMA_BASE += BASE_IMP
        Next

        ' The tax amount is the discounted total minus the summed bases. In the example this is 18
        ' - 14.88, about 3.12, and it is stored in the IVA column.
        DEUDA = SUMA - DTO_OTROS - SUMA_BASE
        TOTAL = SUMA - DTO_OTROS


        ' Totals are written against the header ID found above. SUMA is the gross amount, DTO the
        ' discounts, BASE_IMP the tax base and TOTAL the discounted amount including tax.
        STR_SQL = "INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        STR_SQL &= " VALUES (" & MOD_VARIABLES.LID_LOGIN & "," & LID_FACTURA & ","
        STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(SUMA.ToString(), 2, 2) & ","
        STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(DTO_OTROS.ToString(), 2, 2) & ","
        STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(SUMA_BASE.ToString(), 2, 2) & ","
        STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(DEUDA.ToString(), 2, 2) & ","
        STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(TOTAL.ToString(), 2, 2) & ")"

        If MOD_ACCESO_DATOS.SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False
        End If
        'CONTINUAMOS


        For xx As Integer = 0 To Me.GRID_LINEAS.Rows.Count - 2

            ' Writes each grid line except the last row, linked to the header. The tax ID is found
            ' by matching the row's tax description against the user's tax types. This is the same
            ' text the totals loop read as a percentage.
            Dim ID_IVA As Long = MOD_ACCESO_DATOS.LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = " & MOD_OPERACIONES.SQL_FORMATO(GRID_LINEAS.Item(6, xx).Value.ToString(), 6, 2) & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")

            STR_SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO,"
            STR_SQL &= " IVA, DESCUENTO, EMPLEADO, ELIMINADO)"
            STR_SQL &= " VALUES (" & MOD_VARIABLES.LID_LOGIN & "," & CStr(LID_FACTURA) & ","
            STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(GRID_LINEAS.Item(1, xx).Value.ToString(), 7, 2) & ","   'ID_REFERENCIA
            STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(GRID_LINEAS.Item(2, xx).Value.ToString(), 6, 2) & ","   'COD_REFERENCIA
            STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(GRID_LINEAS.Item(3, xx).Value.ToString(), 6, 2) & ","   'DESCRIPCION
            STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(GRID_LINEAS.Item(4, xx).Value.ToString(), 7, 2) & ","   'CANTIDAD
            STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(GRID_LINEAS.Item(5, xx).Value.ToString(), 2, 2) & ","   'PRECIO
            ' ID_IVA is inserted unquoted as a number. A description with no match yields whatever
            ' LNG_SCALAR returns for no row.
            STR_SQL &= ID_IVA & ","
            ' The discount is formatted with mode 3, unlike the price and amounts, which use mode
            ' 2, matching how the grid formats the dto column.
            STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(GRID_LINEAS.Item(7, xx).Value.ToString(), 2, 3) & ","  'DESCUENTO
            STR_SQL &= MOD_OPERACIONES.SQL_FORMATO(GRID_LINEAS.Item(8, xx).Value.ToString(), 7, 2) & ",0)"

            ' One failed line insert stops the loop and the method. Lines inserted before it
            ' remain.
            If MOD_ACCESO_DATOS.SQL_QUERY(STR_SQL, "", "") = False Then
                MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL TICKET ...", MsgBoxStyle.Exclamation)
                Return False
            End If
        Next


        'AHORA QUE EXISTE LA FACTURA GUARDAREMOS EL COBRO


        Dim TARJETA As Double = MOD_ACCESO_DATOS.DBL_SCALAR("SELECT SUM(CASE WHEN TIPO = 1 THEN IMPORTE ELSE IMPORTE * -1 END) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND FPAGO = 1 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN)
        Dim CHEQUES As Double = MOD_ACCESO_DATOS.DBL_SCALAR("SELECT SUM(CASE WHEN TIPO = 1 THEN IMPORTE ELSE IMPORTE * -1 END) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND FPAGO = 2 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN)
        Dim PAGARE As Double = MOD_ACCESO_DATOS.DBL_SCALAR("SELECT SUM(CASE WHEN TIPO = 1 THEN IMPORTE ELSE IMPORTE * -1 END) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND FPAGO = 3 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN)
        Dim EFECTIVO As Double = MOD_ACCESO_DATOS.DBL_SCALAR("SELECT SUM(CASE WHEN TIPO = 1 THEN IMPORTE ELSE IMPORTE * -1 END) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND FPAGO = 4 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN)
        Dim TRANSFERENCIA As Double = MOD_ACCESO_DATOS.DBL_SCALAR("SELECT SUM(CASE WHEN TIPO = 1 THEN IMPORTE ELSE IMPORTE * -1 END) FROM TBL_GASTOS WHERE ELIMINADO = 0 AND FPAGO = 5 AND IMPAGO = " & LID_LOCAL & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN)

        ' Payments can only be recorded once the header exists. Each method's sum counts TIPO 1
        ' expenses as positive and all others as negative. All inserts and updates are collected
        ' into one semicolon-separated batch and sent in a single call.
        STR_SQL = ""

        ' Payment methods 1 to 5 are card, cheque, promissory note, cash and transfer, going by
        ' the variables filled from FPAGO 1 to 5.
        For xx As Integer = 1 To 5

            Select Case xx
                Case 1
                    ' A payment row is added for any non-zero net amount, including a negative
                    ' one.
                    If TARJETA <> 0 Then
                        STR_SQL &= "INSERT INTO TBL_COBROS (ID_USUARIO, ID_FACTURA, FECHA, FPAGO, COBRADO, CAMBIO) VALUES ("
                        STR_SQL &= MOD_VARIABLES.LID_LOGIN & "," & LID_FACTURA & ",CURRENT_TIMESTAMP, 1, " & MOD_OPERACIONES.SQL_FORMATO(CStr(TARJETA), 2, 2) & ",0);"
                    End If
                Case 2
                    If CHEQUES <> 0 Then
                        STR_SQL &= "INSERT INTO TBL_COBROS (ID_USUARIO, ID_FACTURA, FECHA, FPAGO, COBRADO, CAMBIO) VALUES ("
                        STR_SQL &= MOD_VARIABLES.LID_LOGIN & "," & LID_FACTURA & ",CURRENT_TIMESTAMP, 2, " & MOD_OPERACIONES.SQL_FORMATO(CStr(CHEQUES), 2, 2) & ",0);"
                    End If
                Case 3
                    If PAGARE <> 0 Then
                        STR_SQL &= "INSERT INTO TBL_COBROS (ID_USUARIO, ID_FACTURA, FECHA, FPAGO, COBRADO, CAMBIO) VALUES ("
                        STR_SQL &= MOD_VARIABLES.LID_LOGIN & "," & LID_FACTURA & ",CURRENT_TIMESTAMP, 3, " & MOD_OPERACIONES.SQL_FORMATO(CStr(PAGARE), 2, 2) & ",0);"
                    End If
                Case 4
                    If EFECTIVO <> 0 Then
                        STR_SQL &= "INSERT INTO TBL_COBROS (ID_USUARIO, ID_FACTURA, FECHA, FPAGO, COBRADO, CAMBIO) VALUES ("
                        STR_SQL &= MOD_VARIABLES.LID_LOGIN & "," & LID_FACTURA & ",CURRENT_TIMESTAMP, 4, " & MOD_OPERACIONES.SQL_FORMATO(CStr(EFECTIVO), 2, 2) & ",0);"
                    End If
                Case 5
                    If TRANSFERENCIA <> 0 Then
                        STR_SQL &= "INSERT INTO TBL_COBROS (ID_USUARIO, ID_FACTURA, FECHA, FPAGO, COBRADO, CAMBIO) VALUES ("
                        STR_SQL &= MOD_VARIABLES.LID_LOGIN & "," & LID_FACTURA & ",CURRENT_TIMESTAMP, 5, " & MOD_OPERACIONES.SQL_FORMATO(CStr(TRANSFERENCIA), 2, 2) & ",0);"
                    End If
            End Select

            ' Only a positive net amount updates the header's payment method. Methods are visited
            ' in ascending order, so the highest-numbered positive one is what the header keeps.
            ' For example, positive card and cash amounts leave FPAGO at 4.
            Select Case xx
                Case 1
                    If TARJETA > 0 Then
                        STR_SQL &= "UPDATE TBL_FACTURAS_CABECERAS SET FPAGO = 1 WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN & ";"
                    End If
                Case 2
                    If CHEQUES > 0 Then
                        STR_SQL &= "UPDATE TBL_FACTURAS_CABECERAS SET FPAGO = 2 WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN & ";"
                    End If
                Case 3
                    If PAGARE > 0 Then
                        STR_SQL &= "UPDATE TBL_FACTURAS_CABECERAS SET FPAGO = 3 WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN & ";"
                    End If
                Case 4
                    If EFECTIVO > 0 Then
                        STR_SQL &= "UPDATE TBL_FACTURAS_CABECERAS SET FPAGO = 4 WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN & ";"
                    End If
                Case 5
                    If TRANSFERENCIA > 0 Then
                        STR_SQL &= "UPDATE TBL_FACTURAS_CABECERAS SET FPAGO = 5 WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN & ";"
                    End If
            End Select
        Next

        ' When every net amount is zero the batch stays empty and no query is sent, and the save
        ' still counts as successful.
        If Not STR_SQL = "" Then
            If MOD_ACCESO_DATOS.SQL_QUERY(STR_SQL, "", "") = False Then
                MsgBox("ERROR INTRODUCIENDO LOS COBROS EN LA TABLA COBROS")
                Return False
            End If
        End If

        ' Reached only after the header, totals, every line and the payment batch have all been
        ' stored.
        Return True

    End Function

    ''' <summary>
    ''' Reacts to a finished cell edit according to the column. Column 2 resolves a reference code,
    ''' while columns 4, 5 and 7 normalise quantity, price and discount. After each handled column,
    ''' CALCULAR_TOTALES is called.
    ''' </summary>
    Private Sub GRID_LINEAS_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit

        Dim STR_SQL As String = ""

        ' The typed reference code is resolved to an ID. In each lookup below, the rows are
        ' limited to the user's group when LID_GRUPO is positive and BLN_REFERENCIAS is set, and
        ' to the logged-in user otherwise.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
            Dim ID_REFERENCIAS As String = CStr(GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value)
            ' Leaving the cell without text ends here, so no lookup is run and nothing is
            ' recalculated.
            If ID_REFERENCIAS Is Nothing Then Exit Sub

            ' The code is upper-cased on both sides, so matching ignores case.
            STR_SQL = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND UPPER(CODIGO) = " & MOD_OPERACIONES.SQL_FORMATO(ID_REFERENCIAS, 6, 2).ToString.ToUpper()
            If MOD_VARIABLES.LID_GRUPO > 0 And MOD_VARIABLES.BLN_REFERENCIAS Then
                STR_SQL &= " AND ID_GRUPO = " & MOD_VARIABLES.LID_GRUPO
            Else
                STR_SQL &= " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN
            End If

            Dim ID_REF As Long = MOD_ACCESO_DATOS.LNG_SCALAR(STR_SQL, "", "")


            ' An unknown code is cleared from the cell and the row is left otherwise unchanged.
            If ID_REF = 0 Then
                GRID_LINEAS.Item("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
                Exit Sub
            End If

            ' The reference stores a tax type ID. Its percentage is read next, and then the
            ' description of the user's non-deleted tax type with that same value is shown in the
            ' grid.
            STR_SQL = "SELECT IVA FROM TBL_REFERENCIAS WHERE ID = " & CStr(ID_REF)
            If MOD_VARIABLES.LID_GRUPO > 0 And MOD_VARIABLES.BLN_REFERENCIAS Then
                STR_SQL &= " AND ID_GRUPO = " & MOD_VARIABLES.LID_GRUPO
            Else
                STR_SQL &= " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN
            End If

            Dim ID_IVA As Long = MOD_ACCESO_DATOS.LNG_SCALAR(STR_SQL, "", "")

            Dim VALOR_IVA As Double = MOD_ACCESO_DATOS.DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & CStr(ID_IVA))

            ' The grid keeps the description rather than the ID, because GUARDAR_FACTURA maps the
            ' description back to a tax type and parses it as the percentage.
            Dim DESCRIPCION_IVA As String = MOD_ACCESO_DATOS.STR_SCALAR("SELECT DESCRIPCION FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND VALOR = " & VALOR_IVA & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")



            ' The resolved ID goes into the hidden reference column that GUARDAR_FACTURA writes as
            ' ID_REFERENCIA.
            GRID_LINEAS.Item("id_referencia", GRID_LINEAS.CurrentRow.Index).Value = ID_REF

            ' A name the user already typed is kept, and only an empty name is filled from the
            ' reference.
            If GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then

                STR_SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & CStr(ID_REF)
                If MOD_VARIABLES.LID_GRUPO > 0 And MOD_VARIABLES.BLN_REFERENCIAS Then
                    STR_SQL &= " AND ID_GRUPO = " & MOD_VARIABLES.LID_GRUPO
                Else
                    STR_SQL &= " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN
                End If

                Dim DESCRIPCION_PRO As String = MOD_ACCESO_DATOS.STR_SCALAR(STR_SQL, "", "")

                GRID_LINEAS.Item("Nombre", GRID_LINEAS.CurrentRow.Index).Value = DESCRIPCION_PRO
            End If


            ' The catalogue price is applied only when the current price filters to zero, so a
            ' manually entered price survives a change of code.
            If MOD_OPERACIONES.DBL_FILTRO(CStr(GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value)) = 0 Then

                STR_SQL = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & CStr(ID_REF)
                If MOD_VARIABLES.LID_GRUPO > 0 And MOD_VARIABLES.BLN_REFERENCIAS Then
                    STR_SQL &= " AND ID_GRUPO = " & MOD_VARIABLES.LID_GRUPO
                Else
                    STR_SQL &= " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN
                End If

                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = MOD_OPERACIONES.STR_FORMATO(MOD_ACCESO_DATOS.STR_SCALAR(STR_SQL, "", ""), 3, 2)
            End If

            GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = DESCRIPCION_IVA

            ' Recalculated only when a known code was resolved, since the earlier exits skip it.
            CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            ' An empty, "0" or "00" quantity is replaced with 1, so a line never stays without a
            ' quantity.
            If CBool((GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "") Or (GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0") Or (GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00")) Then
                GRID_LINEAS.Item("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            End If
            CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            ' An empty price becomes zero written with a comma decimal and the currency symbol.
            ' Any other value is reformatted with STR_FORMATO mode 3.
            If GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & MOD_VARIABLES.SIMBOLO
            Else
                GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value = MOD_OPERACIONES.STR_FORMATO(CStr(GRID_LINEAS.Item("Precio", GRID_LINEAS.CurrentRow.Index).Value), 3, 2)
            End If
            CALCULAR_TOTALES()

        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            ' An empty discount becomes "0", and any other value is reformatted with STR_FORMATO
            ' mode 2, mode 3.
            If GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            Else
                GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value = MOD_OPERACIONES.STR_FORMATO(CStr(GRID_LINEAS.Item("dto", GRID_LINEAS.CurrentRow.Index).Value), 2, 3)
            End If
            CALCULAR_TOTALES()


        End If

    End Sub

    ''' <summary>
    ''' Configures the editor the grid creates for the current cell. DataGridView reuses its editing
    ''' controls between cells, so settings and handlers are reset on every edit.
    ''' </summary>
    Private Sub GRID_LINEAS_EDITINGCONTROLSHOWING(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GRID_LINEAS.EditingControlShowing

        If TypeOf e.Control Is TextBox Then

            Dim TXT As TextBox = CType(e.Control, TextBox)

            ' Only the reference-code column offers autocomplete from LISTA_REFERENCIAS.
            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                TXT.AutoCompleteCustomSource = MOD_VARIABLES.LISTA_REFERENCIAS
                TXT.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                TXT.AutoCompleteSource = AutoCompleteSource.CustomSource
            Else
                ' Clearing the autocomplete here stops a reused text box from carrying the
                ' reference list into other columns.
                TXT.AutoCompleteCustomSource = Nothing
                TXT.AutoCompleteMode = AutoCompleteMode.None
                TXT.AutoCompleteSource = AutoCompleteSource.None
            End If

            ' Removing before adding keeps exactly one subscription per control, however many
            ' times the same editor is shown.
            RemoveHandler TXT.KeyPress, AddressOf VALIDAR_KEYPRESS
            AddHandler TXT.KeyPress, AddressOf VALIDAR_KEYPRESS

            RemoveHandler TXT.KeyDown, AddressOf VALIDAR_KEYDOWN
            AddHandler TXT.KeyDown, AddressOf VALIDAR_KEYDOWN
        End If


        ' Combo editors get the selection handler, and in column 2 they also allow free typing
        ' with suggestions.
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then

            Dim CMB As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)


            If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then
                CMB.DropDownStyle = ComboBoxStyle.DropDown
                CMB.AutoCompleteMode = AutoCompleteMode.Suggest
            End If

            ' The handler detaches itself after one selection, so it is attached again each time a
            ' combo editor is shown.
            RemoveHandler CMB.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged
            AddHandler CMB.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged

        End If

    End Sub

    ''' <summary>
    ''' Handles a selection made in a grid combo editor, acting only when the tax column is being
    ''' edited.
    ''' </summary>
    Private Sub VALIDAR_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CMB As System.Windows.Forms.ComboBox = DirectCast(sender, System.Windows.Forms.ComboBox)

        Dim STR_SQL As String = ""

        ' The chosen item's text is copied into the Iva cell, then EndEdit commits it at once so
        ' CALCULAR_TOTALES sees the new tax.
        If GRID_LINEAS.CurrentCell.ColumnIndex = 6 Then
            GRID_LINEAS.Item("Iva", GRID_LINEAS.CurrentRow.Index).Value = CMB.Items(CMB.SelectedIndex).ToString()
            GRID_LINEAS.EndEdit()

            CALCULAR_TOTALES()
        End If

        ' Detaching after the first change stops later programmatic index changes on the reused
        ' combo from rewriting the tax cell.
        RemoveHandler CMB.SelectedIndexChanged, AddressOf VALIDAR_SelectedValueChanged

    End Sub


End Class
