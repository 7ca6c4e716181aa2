Imports System.Drawing.Printing
Imports System.IO


Partial Public Class FRM_PRINCIPAL
    Inherits System.Windows.Forms.Form


#Region "BOTONOERAS DE ACCESO"

    ''' <summary>
    ''' Resets all twenty quick-access buttons to their numbered default images with empty text, tag
    ''' and tooltip. When a family is given, it then fills them in NOMBRE order with the rows of
    ''' DT_REFERENCIAS whose MARCA equals that family. Each filled button keeps the reference ID in
    ''' Tag for BTN_ACCESO_Click, and an empty Tag marks an unused slot. Called with no argument, it
    ''' only clears the buttons.
    ''' </summary>
    Private Sub CARGAR_BOTONES_ACCESO(Optional ByVal STR_FAMILIA As String = "")
        Dim STR_SQL As String = ""
        Dim BTN_ACT As New Button
        Dim INT_BTN As Integer = 1

        Try
            For Each BTN_AUX As Button In New Button() {BTN_ACCESO_1, BTN_ACCESO_2, BTN_ACCESO_3, BTN_ACCESO_4, BTN_ACCESO_5, BTN_ACCESO_6, BTN_ACCESO_7, BTN_ACCESO_8, BTN_ACCESO_9, BTN_ACCESO_10, BTN_ACCESO_11, BTN_ACCESO_12, BTN_ACCESO_13, BTN_ACCESO_14, BTN_ACCESO_15, BTN_ACCESO_16, BTN_ACCESO_17, BTN_ACCESO_18, BTN_ACCESO_19, BTN_ACCESO_20}
                ' The previous images are disposed before new ones are assigned, which releases
                ' bitmaps loaded with Image.FromFile for the previous family, together with the
                ' file each one keeps open.
                If BTN_AUX.BackgroundImage IsNot Nothing Then BTN_AUX.BackgroundImage.Dispose()
            Next
            BTN_ACCESO_1.BackgroundImage = My.Resources.botones._1 : BTN_ACCESO_1.Text = "" : BTN_ACCESO_1.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_1, "")
            BTN_ACCESO_2.BackgroundImage = My.Resources.botones._2 : BTN_ACCESO_2.Text = "" : BTN_ACCESO_2.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_2, "")
            BTN_ACCESO_3.BackgroundImage = My.Resources.botones._3 : BTN_ACCESO_3.Text = "" : BTN_ACCESO_3.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_3, "")
            BTN_ACCESO_4.BackgroundImage = My.Resources.botones._4 : BTN_ACCESO_4.Text = "" : BTN_ACCESO_4.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_4, "")
            BTN_ACCESO_5.BackgroundImage = My.Resources.botones._5 : BTN_ACCESO_5.Text = "" : BTN_ACCESO_5.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_5, "")
            BTN_ACCESO_6.BackgroundImage = My.Resources.botones._6 : BTN_ACCESO_6.Text = "" : BTN_ACCESO_6.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_6, "")
            BTN_ACCESO_7.BackgroundImage = My.Resources.botones._7 : BTN_ACCESO_7.Text = "" : BTN_ACCESO_7.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_7, "")
            BTN_ACCESO_8.BackgroundImage = My.Resources.botones._8 : BTN_ACCESO_8.Text = "" : BTN_ACCESO_8.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_8, "")
            BTN_ACCESO_9.BackgroundImage = My.Resources.botones._9 : BTN_ACCESO_9.Text = "" : BTN_ACCESO_9.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_9, "")
            BTN_ACCESO_10.BackgroundImage = My.Resources.botones._10 : BTN_ACCESO_10.Text = "" : BTN_ACCESO_10.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_10, "")
            BTN_ACCESO_11.BackgroundImage = My.Resources.botones._11 : BTN_ACCESO_11.Text = "" : BTN_ACCESO_11.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_11, "")
            BTN_ACCESO_12.BackgroundImage = My.Resources.botones._12 : BTN_ACCESO_12.Text = "" : BTN_ACCESO_12.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_12, "")
            BTN_ACCESO_13.BackgroundImage = My.Resources.botones._13 : BTN_ACCESO_13.Text = "" : BTN_ACCESO_13.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_13, "")
            BTN_ACCESO_14.BackgroundImage = My.Resources.botones._14 : BTN_ACCESO_14.Text = "" : BTN_ACCESO_14.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_14, "")
            BTN_ACCESO_15.BackgroundImage = My.Resources.botones._15 : BTN_ACCESO_15.Text = "" : BTN_ACCESO_15.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_15, "")
            BTN_ACCESO_16.BackgroundImage = My.Resources.botones._16 : BTN_ACCESO_16.Text = "" : BTN_ACCESO_16.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_16, "")
            BTN_ACCESO_17.BackgroundImage = My.Resources.botones._17 : BTN_ACCESO_17.Text = "" : BTN_ACCESO_17.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_17, "")
            BTN_ACCESO_18.BackgroundImage = My.Resources.botones._18 : BTN_ACCESO_18.Text = "" : BTN_ACCESO_18.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_18, "")
            BTN_ACCESO_19.BackgroundImage = My.Resources.botones._19 : BTN_ACCESO_19.Text = "" : BTN_ACCESO_19.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_19, "")
            BTN_ACCESO_20.BackgroundImage = My.Resources.botones._20 : BTN_ACCESO_20.Text = "" : BTN_ACCESO_20.Tag = "" : ToolTip1.SetToolTip(BTN_ACCESO_20, "")

            ' DoEvents lets the cleared buttons repaint before the filtering and image loading
            ' that follow.
            Application.DoEvents()

            ' An empty family means clear only.
            If STR_FAMILIA = "" Then Exit Sub

            Dim FILTRO_AUX() As DataRow
            ' DataTable.Select filters in memory on MARCA and returns the rows sorted by NOMBRE.
            ' The family text passes through SQL_FORMATO before it goes into the filter
            ' expression.
            FILTRO_AUX = DT_REFERENCIAS.Select("MARCA =" & SQL_FORMATO(STR_FAMILIA, 6, 2), "NOMBRE")

            Dim DT_FILTRO_AUX As New DataTable
            ' Clone copies only the columns, so importing the selected rows produces a table
            ' holding just this family, in name order, that can be read with a DataTableReader.
            DT_FILTRO_AUX = DT_REFERENCIAS.Clone

            For Each ROW_AUX As DataRow In FILTRO_AUX
                DT_FILTRO_AUX.ImportRow(ROW_AUX)
            Next

            Dim dta As DataTableReader = DT_FILTRO_AUX.CreateDataReader

            While dta.Read

                ' Only the first twenty matches get a button. A family with 25 references, for
                ' example, shows the first 20 by name and drops the other five.
                If INT_BTN > 20 Then Exit While

                Select Case INT_BTN
                    Case 1 : BTN_ACT = BTN_ACCESO_1
                    Case 2 : BTN_ACT = BTN_ACCESO_2
                    Case 3 : BTN_ACT = BTN_ACCESO_3
                    Case 4 : BTN_ACT = BTN_ACCESO_4
                    Case 5 : BTN_ACT = BTN_ACCESO_5
                    Case 6 : BTN_ACT = BTN_ACCESO_6
                    Case 7 : BTN_ACT = BTN_ACCESO_7
                    Case 8 : BTN_ACT = BTN_ACCESO_8
                    Case 9 : BTN_ACT = BTN_ACCESO_9
                    Case 10 : BTN_ACT = BTN_ACCESO_10
                    Case 11 : BTN_ACT = BTN_ACCESO_11
                    Case 12 : BTN_ACT = BTN_ACCESO_12
                    Case 13 : BTN_ACT = BTN_ACCESO_13
                    Case 14 : BTN_ACT = BTN_ACCESO_14
                    Case 15 : BTN_ACT = BTN_ACCESO_15
                    Case 16 : BTN_ACT = BTN_ACCESO_16
                    Case 17 : BTN_ACT = BTN_ACCESO_17
                    Case 18 : BTN_ACT = BTN_ACCESO_18
                    Case 19 : BTN_ACT = BTN_ACCESO_19
                    Case 20 : BTN_ACT = BTN_ACCESO_20
                End Select

                ' The counter is advanced as soon as a slot is taken, so it always points at the
                ' next free button.
                INT_BTN = INT_BTN + 1

                ' The ID is stored as text, and BTN_ACCESO_Click converts it back with CLng.
                BTN_ACT.Tag = dta.Item("ID").ToString
                Dim STR_RUTA_IMAGEN As String = dta.Item("IMAGEN").ToString

                BTN_ACT.FlatAppearance.BorderSize = 1

                ToolTip1.SetToolTip(BTN_ACT, dta.Item("DESCRIPCION").ToString)
                BTN_ACT.BackgroundImageLayout = ImageLayout.Stretch
                BTN_ACT.ForeColor = Color.Black

                ' A non-empty path to an existing file shows that picture with no caption.
                ' Otherwise a generic button image carries the NOMBRE as text, in 7-point type for
                ' names of 10 or more characters and 8-point for shorter ones.
                If STR_RUTA_IMAGEN <> "" And File.Exists(STR_RUTA_IMAGEN) = True Then

                    BTN_ACT.BackgroundImage = Image.FromFile(STR_RUTA_IMAGEN)

                Else

                    BTN_ACT.BackgroundImage = My.Resources.Iconos.button
                    If dta.Item("NOMBRE").ToString.Length >= 10 Then
                        BTN_ACT.Font = New Font(BTN_ACT.Font.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)
                    Else
                        BTN_ACT.Font = New Font(BTN_ACT.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)
                    End If
                    BTN_ACT.Text = dta.Item("NOMBRE").ToString

                End If

            End While
        Catch ex As Exception
            ' An exception stops the loop, so the buttons filled before the failing row stay in
            ' place and the rest stay cleared.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves all twenty buttons, and the clicked button's Tag holds the reference ID.
    ''' It loads that reference with its VAT description and appends a grid line with quantity 1. It
    ''' then gives a warning if the stock minus the quantities already in the grid reaches or falls
    ''' below the safety stock SSEG, and finally recalculates the totals.
    ''' </summary>
    Private Sub BTN_ACCESO_Click(sender As System.Object, e As System.EventArgs) Handles BTN_ACCESO_5.Click, _
    BTN_ACCESO_9.Click, BTN_ACCESO_8.Click, BTN_ACCESO_7.Click, BTN_ACCESO_6.Click, BTN_ACCESO_4.Click, BTN_ACCESO_3.Click, _
    BTN_ACCESO_20.Click, BTN_ACCESO_2.Click, BTN_ACCESO_19.Click, BTN_ACCESO_18.Click, BTN_ACCESO_17.Click, BTN_ACCESO_16.Click, _
    BTN_ACCESO_15.Click, BTN_ACCESO_14.Click, BTN_ACCESO_13.Click, BTN_ACCESO_12.Click, BTN_ACCESO_11.Click, _
    BTN_ACCESO_10.Click, BTN_ACCESO_1.Click

        Dim STR_SQL As String = ""

        ' Unused slots carry an empty Tag and do nothing.
        If CType(sender, Button).Tag Is "" Then Exit Sub
        Dim N As Long = CLng(CType(sender, Button).Tag)
        ' A zero or negative ID does nothing either.
        If N <= 0 Then Exit Sub

        Try

            STR_SQL = " SELECT A.ID, A.ID_USUARIO, A.ID_GRUPO, A.CODIGO, A.DESCRIPCION, A.PVP, B.DESCRIPCION AS IVA, A.PRODUCTO, A.SSEG "
            STR_SQL += " FROM TBL_REFERENCIAS A "
            ' The LEFT JOIN keeps a reference whose VAT type has no match; its IVA value then
            ' reads as an empty string.
            STR_SQL += " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.ID_USUARIO = B.ID_USUARIO AND A.IVA = B.ID "

            STR_SQL += " WHERE A.ELIMINADO = 0 AND A.ID = " & N

            ' With a group set and BLN_REFERENCIAS on, references are shared across the group;
            ' otherwise only the logged-in user's references are visible. GRID_LINEAS_CellEndEdit
            ' and CARGAR_FAMILIAS use the same rule.
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                STR_SQL += " AND A.ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL += " AND A.ID_USUARIO = " & LID_LOGIN
            End If

            Dim LWS_MIROTIX_DB_ACCESO As New SoldaVioWs.Services
            LWS_MIROTIX_DB_ACCESO.Url = STR_SERVIDOR & "/Services.asmx"
            ' The reference is read from the server rather than from DT_REFERENCIAS, so the code,
            ' price and VAT come from the current database row.
            Dim DT_RESULTADOS_ACCESO As DataTable = LWS_MIROTIX_DB_ACCESO.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)

            Dim dta As DataTableReader = DT_RESULTADOS_ACCESO.CreateDataReader
            While dta.Read
                Dim STR_REFERENCIA As String = dta.Item("CODIGO").ToString
                Dim STR_NOMBRE As String = dta.Item("DESCRIPCION").ToString
                Dim STR_PRECIO As String = STR_FORMATO(dta.Item("PVP").ToString, 3, 2)
                ' The row added next is laid out by position: line ID 0, reference ID (column 1),
                ' code, name, quantity "1" (column 4), price (column 5), VAT (column 6), discount
                ' 0 (column 7), employee. CALCULAR_TOTALES and the stock checks read these column
                ' indexes.
                Dim STR_IVA As String = dta.Item("IVA").ToString

                'se añade identificador de empleado al grid SCP-05
                GRID_LINEAS.Rows.Add(0, N, STR_REFERENCIA, STR_NOMBRE, "1", STR_PRECIO, STR_IVA, 0, LID_EMPLEADO.ToString)

                Try 'Control Stock Producto SCP-06
                    Dim LNG_REFERENCIA_PRODUCTO As Long = LNG_FILTRO(dta.Item("PRODUCTO").ToString)
                    Dim LNG_REFERENCIA_SSEG As Long = LNG_FILTRO(dta.Item("SSEG").ToString)

                    ' The warning applies only to references with PRODUCTO = 1 and a positive
                    ' SSEG. Errors inside this check are swallowed, so the line stays added either
                    ' way.
                    If LNG_REFERENCIA_PRODUCTO = 1 And LNG_REFERENCIA_SSEG > 0 Then
                        Dim DBL_STOCK As Double = DBL_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & N & " AND ID_USUARIO = " & LID_LOGIN)
                        Dim LNG_PRODUCTOS As Long = 0

                        'Leer Productos Existentes en la tabla
                        For I As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                            ' The loop stops before the grid's last row. Because the new line was
                            ' added above, its quantity of 1 is already counted. A reference cell
                            ' that is Nothing is set to "" first so that ToString does not fail.
                            If GRID_LINEAS.Rows(I).Cells(1).Value Is Nothing Then GRID_LINEAS.Rows(I).Cells(1).Value = ""
                            If LNG_FILTRO(GRID_LINEAS.Item(1, I).Value.ToString) = N Then LNG_PRODUCTOS = LNG_PRODUCTOS + LNG_FILTRO(GRID_LINEAS.Item(4, I).Value.ToString)
                        Next
                        ' Worked example: with stock 12 and SSEG 10, two lines of this reference
                        ' at quantity 1 give 12 - 2 = 10, which is the "reached" warning. A third
                        ' unit gives 9, which is the "below" warning.
                        If DBL_STOCK - LNG_PRODUCTOS = LNG_REFERENCIA_SSEG Then
                            MsgBox("Atencion, el stock para este producto ha llegado al limite de seguridad establecido")
                        ElseIf DBL_STOCK - LNG_PRODUCTOS < LNG_REFERENCIA_SSEG Then
                            MsgBox("Atencion, el stock para este producto está por debajo del limite de seguridad establecido")
                        End If
                    End If
                Catch ex As Exception
                End Try
            End While
            dta.Close()
            LWS_MIROTIX_DB_ACCESO.Dispose()
            LWS_MIROTIX_DB_ACCESO = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Totals are recalculated even when the lookup failed or added nothing.
        Call CALCULAR_TOTALES()

    End Sub

    Private Sub LW_FAMILIAS_Click(sender As Object, e As EventArgs) Handles LW_FAMILIAS.Click

        ' Clicking a family fills the buttons with its references; an item with empty text is
        ' ignored.
        If LW_FAMILIAS.FocusedItem.Text = "" Then Exit Sub
        Call CARGAR_BOTONES_ACCESO(LW_FAMILIAS.FocusedItem.Text)

    End Sub

#End Region

#Region "CLIENTES"

    'NUEVO CLIENTE
    Private Sub CMB_CLIENTE_NUEVO_Click(sender As System.Object, e As System.EventArgs) Handles CMB_CLIENTE_NUEVO.Click
        ' The ID read before the customer form opens is the value selected once the combo is
        ' reloaded. If it matches no entry, the combo text is empty and the first customer is
        ' selected instead. BLN_CARGAR_COMBOS is False while the combo is refilled and its
        ' selection set, and True again afterwards.
        Dim LID_ACTUAL As Long = OBTENER_ID("TBL_CLIENTES", "ID")
        FRM_CLIENTES_DETALLE.Ficha(2, 0)
        BLN_CARGAR_COMBOS = False
        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, True)
        CMB_CLIENTE.SelectedValue = LID_ACTUAL
        If CMB_CLIENTE.Text = "" Then CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
        BLN_CARGAR_COMBOS = True

    End Sub

#End Region

#Region "LINEAS DETALLE"

    Private Sub LIMPIAR_TOTALES()
        TXT_SUMA.Text = "" : TXT_DTO.Text = "" : TXT_BASE_IMP.Text = "" : TXT_IVA.Text = "" : TXT_TOTAL.Text = ""
    End Sub

    Public Sub LIMPIAR()
        GRID_LINEAS.Rows.Clear()
        LIMPIAR_TOTALES()
    End Sub

    ''' <summary>
    ''' The code treats prices as VAT-inclusive. For each row, amount = quantity (column 4) × price
    ''' (column 5), the discount is that percentage (column 7) of the amount, and the base is the
    ''' discounted amount × 100 / (VAT% + 100) from column 6. Example: 2 × 12.10 with 0% discount
    ''' and 21% VAT gives 24.20, a base of 24.20 × 100 / 121 = 20.00, and VAT of 4.20.
    ''' </summary>
    Private Sub CALCULAR_TOTALES()
        Dim DBL_SUMA As Double = 0
        Dim DBL_PRECIO As Double = 0
        Dim DBL_BI As Double = 0
        Dim DBL_IVA As Double = 0
        Dim DTO_AUX As Double = 0
        Dim DBL_TOTAL As Double = 0
        Dim DBL_TOTAL_AUX As Double = 0
        Dim DBL_MENOS_IVA As Double = 0

        ' Fewer than two rows counts as no lines, and the totals are cleared.
        If GRID_LINEAS.RowCount < 2 Then
            Call LIMPIAR_TOTALES()
            Exit Sub
        End If

        For N As Integer = 0 To GRID_LINEAS.Rows.Count - 1
            ' CLng rounds the quantity to a whole number, and an empty (Nothing) cell counts as 0,
            ' so a blank last row adds nothing.
            DBL_PRECIO = CLng(GRID_LINEAS.Rows(N).Cells(4).Value) * CDbl(GRID_LINEAS.Rows(N).Cells(5).Value)
            DBL_SUMA = DBL_SUMA + DBL_PRECIO

            ' Descuento
            DTO_AUX = (DBL_PRECIO * DBL_FILTRO(CStr(GRID_LINEAS.Rows(N).Cells(7).Value))) / 100
            DBL_TOTAL_AUX = DBL_TOTAL_AUX + DTO_AUX
            ' Base Imponible = Suma - DTO
            DBL_BI = (DBL_PRECIO - DTO_AUX) * 100 / (DBL_FILTRO(CStr(GRID_LINEAS.Rows(N).Cells(6).Value)) + 100)
            DBL_IVA = DBL_IVA + DBL_BI
        Next


        'TOTAL ES LA SUMA MENOS EL DESCUENTO
        DBL_MENOS_IVA = DBL_SUMA - DBL_TOTAL_AUX - DBL_IVA
        'Es el total que tenemos que poner 
        DBL_TOTAL = DBL_SUMA - DBL_TOTAL_AUX   'Neto

        ' TXT_BASE_IMP shows the summed bases held in DBL_IVA, and TXT_IVA shows the VAT held in
        ' DBL_MENOS_IVA, which is the net total minus the bases.
        TXT_SUMA.Text = STR_FORMATO(DBL_SUMA.ToString, 3, 2)                      'Suma
        TXT_DTO.Text = STR_FORMATO(DBL_TOTAL_AUX.ToString, 3, 2)
        TXT_BASE_IMP.Text = STR_FORMATO(DBL_IVA.ToString, 3, 2)    'Base Imponible
        TXT_IVA.Text = STR_FORMATO(DBL_MENOS_IVA.ToString, 3, 2)    'IVA
        TXT_TOTAL.Text = STR_FORMATO(DBL_TOTAL.ToString, 3, 2) 'TOTAL

    End Sub

    ''' <summary>
    ''' The action depends on the column just edited. Reference code (2) looks up the code and fills
    ''' the row, quantity (4) defaults to 1 and rechecks stock, and price (5) and discount (7) are
    ''' reformatted. Each branch recalculates the totals.
    ''' </summary>
    Private Sub GRID_LINEAS_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GRID_LINEAS.CellEndEdit
        Dim STR_SQL As String = ""

        If GRID_LINEAS.CurrentCell.ColumnIndex = 2 Then

            Dim STR_AUX As String = CStr(GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value)
            ' Leaving the code cell empty changes nothing.
            If STR_AUX Is Nothing Then Exit Sub

            STR_SQL = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND UPPER(CODIGO) = " & SQL_FORMATO(STR_AUX, 6, 2)
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If
            Dim N As Long = CLng(LNG_SCALAR(STR_SQL, "", "").ToString.ToUpper)

            ' An unknown code returns 0, and the cell is cleared so no line keeps a code that
            ' matches no reference.
            If N = 0 Then
                GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = ""
                Exit Sub
            End If

            Try


                STR_SQL = " SELECT A.ID, A.ID_USUARIO, A.ID_GRUPO, A.CODIGO, A.DESCRIPCION, A.PVP, B.DESCRIPCION AS IVA, A.PRODUCTO, A.SSEG "
                STR_SQL += " FROM TBL_REFERENCIAS A "
                STR_SQL += " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.ID_USUARIO = B.ID_USUARIO AND A.IVA = B.ID "

                STR_SQL += " WHERE A.ELIMINADO = 0 AND A.ID = " & N

                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    STR_SQL += " AND A.ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL += " AND A.ID_USUARIO = " & LID_LOGIN
                End If


                Dim LWS_MIROTIX_DB_ACCESO As New SoldaVioWs.Services
                LWS_MIROTIX_DB_ACCESO.Url = STR_SERVIDOR & "/Services.asmx"
                Dim DT_RESULTADOS_ACCESO As DataTable = LWS_MIROTIX_DB_ACCESO.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)

                Dim dta As DataTableReader = DT_RESULTADOS_ACCESO.CreateDataReader
                While dta.Read
                    ' The row is filled by column name; quantity and discount are left as they
                    ' were.
                    GRID_LINEAS("ID_REFERENCIA", GRID_LINEAS.CurrentRow.Index).Value = N
                    GRID_LINEAS("Referencia", GRID_LINEAS.CurrentRow.Index).Value = dta.Item("CODIGO").ToString
                    GRID_LINEAS("NOMBRE", GRID_LINEAS.CurrentRow.Index).Value = dta.Item("DESCRIPCION").ToString
                    GRID_LINEAS("PRECIO", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(dta.Item("PVP").ToString, 3, 2)
                    GRID_LINEAS("IVA", GRID_LINEAS.CurrentRow.Index).Value = dta.Item("IVA").ToString

                    Try 'Control Stock Producto SCP-06
                        Dim LNG_REFERENCIA_PRODUCTO As Long = LNG_FILTRO(dta.Item("PRODUCTO").ToString)
                        Dim LNG_REFERENCIA_SSEG As Long = LNG_FILTRO(dta.Item("SSEG").ToString)

                        ' The same stock warning as in BTN_ACCESO_Click, counted over the grid's
                        ' quantities for this reference ID.
                        If LNG_REFERENCIA_PRODUCTO = 1 And LNG_REFERENCIA_SSEG > 0 Then
                            Dim DBL_STOCK As Double = DBL_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & N & " AND ID_USUARIO = " & LID_LOGIN)
                            Dim LNG_PRODUCTOS As Long = 0

                            'Leer Productos Existentes en la tabla
                            For I As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                                If GRID_LINEAS.Rows(I).Cells(1).Value Is Nothing Then GRID_LINEAS.Rows(I).Cells(1).Value = ""
                                If LNG_FILTRO(GRID_LINEAS.Item(1, I).Value.ToString) = N Then LNG_PRODUCTOS = LNG_PRODUCTOS + LNG_FILTRO(GRID_LINEAS.Item(4, I).Value.ToString)
                            Next

                            If DBL_STOCK - LNG_PRODUCTOS = LNG_REFERENCIA_SSEG Then
                                MsgBox("Atencion, el stock para este producto ha llegado al limite de seguridad establecido")
                            ElseIf DBL_STOCK - LNG_PRODUCTOS < LNG_REFERENCIA_SSEG Then
                                MsgBox("Atencion, el stock para este producto está por debajo del limite de seguridad establecido")
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                End While
                dta.Close()
                LWS_MIROTIX_DB_ACCESO.Dispose()
                LWS_MIROTIX_DB_ACCESO = Nothing
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            Call CALCULAR_TOTALES()

        End If

        'COLUMNA 4 CANTIDAD
        If GRID_LINEAS.CurrentCell.ColumnIndex = 4 Then
            'Si es cero ponemos 1 de forma predeterminada
            If GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "" Or GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "0" Or GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "00" Then
                GRID_LINEAS("cantidad", GRID_LINEAS.CurrentRow.Index).Value = "1"
            End If
            Try 'Control Stock Producto SCP-06
                ' Rows without a reference ID skip the check, and any error inside it is
                ' swallowed. PRODUCTO and SSEG are fetched again by ID for this user. The warning
                ' here fires only when PRODUCTO is -1 and SSEG is positive.
                If GRID_LINEAS("ID_REFERENCIA", GRID_LINEAS.CurrentRow.Index).Value > 0 Then
                    Dim LNG_ID_ART As Long = LNG_FILTRO(CStr(GRID_LINEAS("ID_REFERENCIA", GRID_LINEAS.CurrentRow.Index).Value))
                    Dim LNG_REFERENCIA_PRODUCTO As Long = LNG_SCALAR("SELECT PRODUCTO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & LNG_ID_ART & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    Dim LNG_REFERENCIA_SSEG As Long = LNG_SCALAR("SELECT SSEG FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & LNG_ID_ART & " AND ID_USUARIO = " & LID_LOGIN, "", "")

                    If LNG_REFERENCIA_PRODUCTO = -1 And LNG_REFERENCIA_SSEG > 0 Then
                        Dim DBL_STOCK As Double = DBL_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & LNG_ID_ART & " AND ID_USUARIO = " & LID_LOGIN)
                        Dim LNG_PRODUCTOS As Long = 0

                        'Leer Productos Existentes en la tabla
                        For I As Integer = 0 To GRID_LINEAS.Rows.Count - 2
                            If GRID_LINEAS.Rows(I).Cells(1).Value Is Nothing Then GRID_LINEAS.Rows(I).Cells(1).Value = ""
                            ' The sum includes the quantity that was just edited, because this row
                            ' already holds the new value.
                            If LNG_FILTRO(GRID_LINEAS.Item(1, I).Value.ToString) = LNG_ID_ART Then LNG_PRODUCTOS = LNG_PRODUCTOS + LNG_FILTRO(GRID_LINEAS.Item(4, I).Value.ToString)
                        Next

                        If DBL_STOCK - LNG_PRODUCTOS = LNG_REFERENCIA_SSEG Then
                            MsgBox("Atencion, el stock para este producto ha llegado al limite de seguridad establecido")
                        ElseIf DBL_STOCK - LNG_PRODUCTOS < LNG_REFERENCIA_SSEG Then
                            MsgBox("Atencion, el stock para este producto está por debajo del limite de seguridad establecido")
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
            Call CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 5 Then
            If GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                ' An empty price becomes zero followed by the currency symbol SIMBOLO; anything
                ' else is reformatted with STR_FORMATO.
                GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = "0,00 " & SIMBOLO
            Else
                GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(CStr(GRID_LINEAS("Precio", GRID_LINEAS.CurrentRow.Index).Value), 3, 2)
            End If
            Call CALCULAR_TOTALES()
        End If

        If GRID_LINEAS.CurrentCell.ColumnIndex = 7 Then
            If GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value Is Nothing Then
                ' An empty discount becomes "0"; anything else is reformatted with STR_FORMATO.
                GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = "0"
            Else
                GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value = STR_FORMATO(CStr(GRID_LINEAS("dto", GRID_LINEAS.CurrentRow.Index).Value), 2, 3)
            End If
            Call CALCULAR_TOTALES()
        End If

    End Sub

#End Region

End Class
