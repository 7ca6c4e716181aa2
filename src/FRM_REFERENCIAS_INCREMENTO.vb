''' <summary>
''' Lets the user preview and then apply a bulk price change to stored references, either as a
''' percentage or as a fixed amount added to PVP, PVC or both. Load checks permissions and fills the
''' IVA and brand filters. Button1 queries the matching references through the web service and fills
''' GRID_INCREMENTO with old and new prices. Button2 then writes the grid's new prices back row by
''' row. The grid therefore carries state between the two buttons, so a preview must run before
''' applying.
''' </summary>
Public Class FRM_REFERENCIAS_INCREMENTO

    Private Sub FRM_REFERENCIAS_INCREMENTO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim STR_SQL As String = ""
        ASIGNAR_COLOR_FORM(Me)
        ' Both the references and auxiliaries permissions are required; lacking either one closes
        ' the form before any query runs.
        If Not BLN_SEG(INT_BLNSEG.REFERENCIAS) Or Not BLN_SEG(INT_BLNSEG.AUXILIARES) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' Read-only users can still open the form and set filters, but they cannot preview or
        ' apply.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            Me.Button1.Enabled = False
            Me.Button2.Enabled = False
        End If

        STR_SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 "
        ' When the user works inside a group with shared references, IVA types come from the rows
        ' with ID_USUARIO = 0; otherwise they come from the user's own rows. The same split is
        ' repeated in every query below.
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_SQL = STR_SQL & " AND ID_USUARIO = 0 "
        Else
            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
        End If

        LLENAR_COMBO(Me.CMB_IVA, STR_SQL, "DESCRIPCION", "ID")

        STR_SQL = "SELECT DISTINCT MARCA FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
        End If

        LLENAR_COMBO(Me.CMB_MARCA, STR_SQL, "MARCA", "MARCA")
        ' Checking this box runs CHK_PORCENTAJE_CheckedChanged whenever the state changes, so the
        ' percentage box starts enabled and the euros box starts disabled.
        Me.CHK_PORCENTAJE.Checked = True
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub TXT_PORCENTAJE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_PORCENTAJE.KeyPress, TXT_EUROS.KeyPress
        ' A typed '.' becomes ','. Only digits, backspace, comma, minus and Chr(3) (Ctrl+C) get
        ' through; any other key is replaced by NullChar and dropped.
        If CStr(e.KeyChar) = "." Then e.KeyChar = CChar(",")
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = ControlChars.Back And Not e.KeyChar = ","c And Not e.KeyChar = "-"c And Not e.KeyChar = Chr(3) Then e.KeyChar = ControlChars.NullChar
        ' A comma is refused in an empty box and when one is already present, so "," or "1,2,"
        ' can't be typed.
        If CStr(e.KeyChar) = "," Then
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ControlChars.NullChar
            If InStr(CType(sender, TextBox).Text, CStr(e.KeyChar)) > 0 Then e.KeyChar = ControlChars.NullChar
        End If
        ' A minus is accepted only while the box is empty, so it can only lead the number.
        If CStr(e.KeyChar) = "-" Then
            If CType(sender, TextBox).Text.Length > 0 Then e.KeyChar = ControlChars.NullChar
            If InStr(CType(sender, TextBox).Text, CStr(e.KeyChar)) > 0 Then e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    ''' <summary>
    ''' Both modes disable and clear the other box, so normally only one of TXT_EUROS and
    ''' TXT_PORCENTAJE holds a non-zero value when the preview runs.
    ''' </summary>
    Private Sub CHK_EUROS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_EUROS.CheckedChanged
        Me.TXT_PORCENTAJE.Enabled = False
        Me.TXT_PORCENTAJE.Text = ""
        TXT_PORCENTAJE.BackColor = Color.WhiteSmoke
        Me.TXT_EUROS.Enabled = True
        Me.TXT_EUROS.BackColor = Color.White
        Me.TXT_EUROS.Focus()
    End Sub

    Private Sub CHK_PORCENTAJE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_PORCENTAJE.CheckedChanged
        Me.TXT_EUROS.Enabled = False
        Me.TXT_EUROS.Text = ""
        TXT_EUROS.BackColor = Color.WhiteSmoke
        Me.TXT_PORCENTAJE.Enabled = True
        Me.TXT_PORCENTAJE.BackColor = Color.White
        Me.TXT_PORCENTAJE.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim STR_SQL As String

        ' The typed text is replaced with its DBL_FILTRO-parsed value, so the box shows the exact
        ' number the calculation will use.
        If Me.CHK_EUROS.Checked Then
            Me.TXT_EUROS.Text = DBL_FILTRO(Me.TXT_EUROS.Text).ToString
        End If
        If Me.CHK_PORCENTAJE.Checked Then
            Me.TXT_PORCENTAJE.Text = DBL_FILTRO(Me.TXT_PORCENTAJE.Text).ToString
        End If

        ' Both buttons stay disabled while rows load, because DoEvents inside the loop would
        ' otherwise let the user click them again.
        Me.Button1.Enabled = False
        Me.Button2.Enabled = False
        Me.GRID_INCREMENTO.Rows.Clear()

        STR_SQL = "SELECT * FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
        End If

        ' An IVA selection whose value is 0 or less adds no IVA filter.
        If CDbl(COMBO_FORMATO(CMB_IVA)) > 0 Then
            STR_SQL = STR_SQL & " AND IVA = " & COMBO_FORMATO(Me.CMB_IVA)
        End If


        If CMB_MARCA.Text <> "" Then
            STR_SQL = STR_SQL & " AND MARCA = " & SQL_FORMATO(Me.CMB_MARCA.Text, 6, 2)
        End If

        Try

            'PONER DATASET
            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DR As DataTableReader = DT.CreateDataReader

            While DR.Read

                ' Each row runs its own scalar query for the IVA rate. That rate only fills the
                ' IVA column and plays no part in the price calculation.
                STR_SQL = "SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LNG_FILTRO(DR("IVA").ToString)
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL = STR_SQL & " AND ID_USUARIO = 0 "
                Else
                    STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                End If

                Dim VALOR_IVA As Long = LNG_SCALAR(STR_SQL, "", "")

                ' A multiplier of 1 + percent/100, so 10 gives 1.1 and -5 gives 0.95.
                Dim PORCENTAJE_EN_BRUTO As Double = 1 + (DBL_FILTRO(Me.TXT_PORCENTAJE.Text) / 100)

                Dim BI As Double = DBL_FILTRO(DR("PVP").ToString)
                Dim BC As Double = DBL_FILTRO(DR("PVC").ToString)
                Dim BI_REDONDEADO As Double = 0
                Dim BC_REDONDEADO As Double = 0

                ' With this option checked, FormatNumber rounds to one decimal place, so 12.34
                ' shows as 12.3. Without it, prices pass through unchanged, which is also the
                ' result when both amounts are zero.
                If Me.RD_REDONDEO_005.Checked Then
                    BI_REDONDEADO = CDbl(FormatNumber(BI, 1))
                    BC_REDONDEADO = CDbl(FormatNumber(BC, 1))
                Else
                    BI_REDONDEADO = BI
                    BC_REDONDEADO = BC
                End If

                ' A PVP of 20 with 10% gives 22. With rounding, 12.34 * 1.1 = 13.574 becomes 13.6.
                ' A price not selected by the OPT_ options keeps its original value.
                If Not DBL_FILTRO(Me.TXT_PORCENTAJE.Text) = 0 Then

                    If Me.OPT_PVP.Checked Or Me.OPT_TODOS.Checked Then

                        If Me.RD_REDONDEO_005.Checked Then
                            BI_REDONDEADO = CDbl(FormatNumber((BI * PORCENTAJE_EN_BRUTO), 1))
                        Else
                            BI_REDONDEADO = (BI * PORCENTAJE_EN_BRUTO)
                        End If
                    Else
                        BI_REDONDEADO = BI
                    End If
                    If Me.OPT_PVC.Checked Or Me.OPT_TODOS.Checked Then

                        If Me.RD_REDONDEO_005.Checked Then
                            BC_REDONDEADO = CDbl(FormatNumber((BC * PORCENTAJE_EN_BRUTO), 1))
                        Else
                            BC_REDONDEADO = (BC * PORCENTAJE_EN_BRUTO)
                        End If
                    Else
                        BC_REDONDEADO = BC
                    End If
                End If

                ' A fixed amount is added without rounding, so 12.34 + 0.5 gives 12.84 even with
                ' the rounding option checked. Because this block runs second, a non-zero euros
                ' value wins over the percentage.
                If Not DBL_FILTRO(Me.TXT_EUROS.Text) = 0 Then
                    If Me.OPT_PVP.Checked Or Me.OPT_TODOS.Checked Then
                        BI_REDONDEADO = (BI + DBL_FILTRO(Me.TXT_EUROS.Text))
                    Else
                        BI_REDONDEADO = BI
                    End If

                    If Me.OPT_PVC.Checked Or Me.OPT_TODOS.Checked Then
                        BC_REDONDEADO = (BC + DBL_FILTRO(Me.TXT_EUROS.Text))
                    Else
                        BC_REDONDEADO = BC
                    End If
                End If


                ' Grid columns are 0 = ID, 1 = constant 1, 2 = code, 3 = description, 4 = IVA, 5
                ' and 6 = old PVP and PVC, 7 and 8 = new PVP and PVC. Button2 reads these
                ' positions.
                Me.GRID_INCREMENTO.Rows.Add(DR("ID").ToString, 1, DR("CODIGO").ToString, DR("DESCRIPCION").ToString, STR_FORMATO(VALOR_IVA.ToString, 4, 2), STR_FORMATO(CStr(BI), 3, 2), STR_FORMATO(CStr(BC), 3, 2), STR_FORMATO(CStr(BI_REDONDEADO), 3, 2), STR_FORMATO(CStr(BC_REDONDEADO), 2, 2))
                System.Windows.Forms.Application.DoEvents()

            End While

            DR.Close()
            WS.Dispose()
            WS = Nothing

        Catch ex As Exception
            MsgBox("ERROR EN LA PREVISUALIZACION")
            Me.Button1.Enabled = True
            Me.Button2.Enabled = True
            Exit Sub
        End Try

        Me.Button1.Enabled = True
        Me.Button2.Enabled = True

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim STR_SQL As String = ""
        ' Applying reads its prices only from the grid, so an empty grid means there is nothing to
        ' write.
        If Me.GRID_INCREMENTO.Rows.Count = 0 Then
            MsgBox("DEBE PREVISUALIZAR LOS PRECIOS ANTES DE APLICAR LOS CAMBIOS")
            Exit Sub
        End If

        Try

            ' The whole form is disabled during the updates. The Finally block re-enables it even
            ' when the Exit Sub calls leave early.
            Me.Enabled = False
            For X As Integer = 0 To Me.GRID_INCREMENTO.Rows.Count - 1

                ' Column 1 always holds the constant 1 written by the preview, so this check
                ' passes for every row. The record key comes from column 0.
                Dim ID_REFERENCIA As Long = LNG_FILTRO(CStr(Me.GRID_INCREMENTO(1, X).Value))
                Dim ID_LINEA As Long = LNG_FILTRO(CStr(Me.GRID_INCREMENTO(0, X).Value))

                ' Column 8 holds the new PVC and column 7 the new PVP. They are written to PVC and
                ' PVP below.
                Dim IMP_BI As Double = DBL_FILTRO(CStr(Me.GRID_INCREMENTO(8, X).Value))
                Dim IMP_TOTAL As Double = DBL_FILTRO(CStr(Me.GRID_INCREMENTO(7, X).Value))

                If ID_REFERENCIA > 0 Then
                    STR_SQL = "UPDATE TBL_REFERENCIAS SET "
                    If Me.OPT_TODOS.Checked Then
                        STR_SQL = STR_SQL & " PVP = " & SQL_FORMATO(IMP_TOTAL.ToString, 2, 2)
                        STR_SQL = STR_SQL & " ,PVC = " & SQL_FORMATO(IMP_BI.ToString, 2, 2)
                    ElseIf Me.OPT_PVP.Checked Then
                        STR_SQL = STR_SQL & " PVP = " & SQL_FORMATO(IMP_TOTAL.ToString, 2, 2)
                    ElseIf Me.OPT_PVC.Checked Then
                        STR_SQL = STR_SQL & " PVC = " & SQL_FORMATO(IMP_BI.ToString, 2, 2)
                    End If
                    STR_SQL = STR_SQL & " WHERE ID = " & ID_LINEA

                    ' The same group-or-user condition as in the preview limits which rows the
                    ' UPDATE can touch.
                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                    End If

                    ' Each row is its own statement, so a failure stops the loop and leaves the
                    ' rows already updated as they are.
                    If Not SQL_QUERY(STR_SQL, "", "") Then
                        MsgBox("ERROR EN LA ACTUALIZACION")
                        Exit Sub
                    End If
                    System.Windows.Forms.Application.DoEvents()
                End If

            Next
        Catch ex As Exception
            MsgBox("ERROR EN LA ACTUALIZACION")
            Exit Sub
        Finally
            Me.Enabled = True
        End Try

        MsgBox("CAMBIOS APLICADOS CORRECTAMENTE")
        ' Clearing the grid and disabling Button2 means a new preview is needed before the change
        ' can be applied again.
        Me.GRID_INCREMENTO.Rows.Clear()
        Me.Button2.Enabled = False
        Me.TXT_EUROS.Text = ""
        Me.TXT_PORCENTAJE.Text = ""

    End Sub

End Class
