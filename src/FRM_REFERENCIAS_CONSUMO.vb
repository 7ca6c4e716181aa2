''' <summary>
''' Lets the user build a list of stock references with counted quantities and record them as
''' inventory adjustments. Leaving the reference box or pressing F2 in the description box resolves
''' an entry to an ID held in LID_REFERENCIA; the Add button needs that ID and appends it as a grid
''' row. LIMPIAR clears the entry fields and resets the ID after each add. The update button turns
''' each grid row into an insert into TBL_REFERENCIAS_INVENTARIO holding the difference from the
''' current stock. It then refreshes the FRM_REFERENCIAS list and closes the form.
''' </summary>
Public Class FRM_REFERENCIAS_CONSUMO
    Dim LID_REFERENCIA As Long = 0

    Private Sub FRM_REFERENCIAS_CONSUMO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        ' Without the STOCK permission the form is disposed before any control is set up.
        If Not BLN_SEG(INT_BLNSEG.STOCK) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            MyClass.Dispose()
            Exit Sub
        End If
        ' With BLN_SEG(INT_BLNSEG.SOLOLECTURA) set, the form can be viewed but not changed.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then CMD_LIMPIAR.Enabled = False : CMD_ACTUALIZAR.Enabled = False : CMD_AÑADIR.Enabled = False
        ' Reference codes are suggested from LISTA_REFERENCIAS while typing.
        TXT_REFERENCIA.AutoCompleteCustomSource = LISTA_REFERENCIAS
        TXT_REFERENCIA.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        TXT_REFERENCIA.AutoCompleteSource = AutoCompleteSource.CustomSource

        LIMPIAR()
    End Sub
    ''' <summary>
    ''' With GRID False, which is how Add calls it, the entered rows stay in the grid and only the
    ''' entry fields and the selected ID are reset.
    ''' </summary>
    Private Sub LIMPIAR(Optional ByVal GRID As Boolean = False)
        TXT_REFERENCIA.Text = ""
        TXT_DESCRIPCION.Text = ""
        TXT_CANTIDAD.Text = ""
        If GRID Then GRID_REFERENCIAS.Rows.Clear()
        LID_REFERENCIA = 0
    End Sub
    Private Sub GRID_REFERENCIAS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_REFERENCIAS.CellFormatting
        ' Columns with an empty header, such as the delete column 0 filled with "" on add, get a
        ' light green background.
        If GRID_REFERENCIAS.Columns(e.ColumnIndex).HeaderText = "" Then
            e.CellStyle.BackColor = Color.FromArgb(192, 255, 192)
        Else
            e.CellStyle.BackColor = Color.White
        End If
    End Sub
    Private Sub GRID_REFERENCIAS_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_REFERENCIAS.CellClick
        ' A negative row index means the header was clicked, so nothing is removed.
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 0 Then
            ' The clicked row is removed by its position; the row number in column 1 is only
            ' checked to skip empty rows.
            Dim LID_BORRADO As Long = LNG_FILTRO(GRID_REFERENCIAS.Item(1, e.RowIndex).Value)
            If LID_BORRADO > 0 And MsgBox("¿ESTA SEGURO QUE DESEA ELIMINAR LA LINEA DE REFERENCIA?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                For a = 0 To GRID_REFERENCIAS.Rows.Count - 1
                    If a = e.RowIndex Then GRID_REFERENCIAS.Rows.RemoveAt(a) : Exit For
                Next
            End If
        End If
    End Sub
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        MyClass.Dispose()
    End Sub
    Private Sub CMD_AÑADIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AÑADIR.Click
        If LID_REFERENCIA = 0 Then MsgBox("DEBE SELECCIONAR UNA REFERENCIA PARA AÑADIR") : TXT_REFERENCIA.Focus() : Exit Sub
        ' Column layout read back by the other handlers: 0 delete cell, 1 running row number, 2
        ' code, 3 description, 4 counted quantity, 5 reference ID.
        GRID_REFERENCIAS.Rows.Add("", GRID_REFERENCIAS.Rows.Count + 1, TXT_REFERENCIA.Text, TXT_DESCRIPCION.Text, TXT_CANTIDAD.Text, LID_REFERENCIA)
        LIMPIAR() : TXT_REFERENCIA.Focus()
    End Sub
    Private Sub CMD_LIMPIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_LIMPIAR.Click
        If MsgBox("¿ESTA SEGURO QUE DESEA ELIMINAR TODAS LAS REFERENCIAS ACUMULADAS?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then LIMPIAR(True)
    End Sub
    Private Sub TXT_CANTIDAD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_CANTIDAD.KeyDown
        Select Case e.KeyCode
            ' Enter in the quantity box adds the row, so a count can be entered without the mouse.
            Case Keys.Enter : Call CMD_AÑADIR_Click(sender, e)
        End Select
    End Sub
    Private Sub TXT_REFERENCIA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_REFERENCIA.KeyDown
        ' Moving focus away from the reference box raises its Leave event, which looks up the
        ' code.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then TXT_CANTIDAD.Focus()
    End Sub
    Private Sub TXT_REFERENCIA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_REFERENCIA.Leave
        Dim SQL As String = ""
        Try
            Dim TXT_OPTION As String = TXT_REFERENCIA.Text
            ' Clearing the code also clears the selected ID, so Add refuses until a valid
            ' reference is found again.
            If TXT_OPTION = "" Then LID_REFERENCIA = 0 : Exit Sub
            SQL = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 " & _
            " AND CODIGO = " & SQL_FORMATO(TXT_OPTION, 6, 2)
            ' References are scoped to the user's group when LID_GRUPO is positive and
            ' BLN_REFERENCIAS is set, and otherwise to the logged-in user. Every lookup in this
            ' form repeats the same rule.
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                SQL = SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                SQL = SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If

            LID_REFERENCIA = LNG_SCALAR(SQL, "", "")

            ' When no positive ID comes back, the description and quantity keep their previous
            ' text.
            If LID_REFERENCIA > 0 Then
                SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & LID_REFERENCIA
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    SQL = SQL & " AND ID_GRUPO = " & LID_GRUPO
                Else
                    SQL = SQL & " AND ID_USUARIO = " & LID_LOGIN
                End If
                TXT_DESCRIPCION.Text = STR_SCALAR(SQL, "", "")
                TXT_CANTIDAD.Text = "1"
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CMD_ACTUALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ACTUALIZAR.Click
        Dim SQL As String = ""
        If GRID_REFERENCIAS.Rows.Count = 0 Then Exit Sub

        For a = 0 To GRID_REFERENCIAS.Rows.Count - 1
            Dim LID_REF As Long = LNG_FILTRO(GRID_REFERENCIAS.Item(5, a).Value)
            Dim LNG_NUEVO_STOCK As Long = LNG_FILTRO(GRID_REFERENCIAS.Item(4, a).Value)

            ' The current stock is read for the logged-in user only, whatever the group setting.
            Dim LNG_VIEJO_STOCK As Long = LNG_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & LID_REF & " AND ID_USUARIO = " & LID_LOGIN, "", "")

            ' Worked example: a counted quantity of 10 against a stock of 7 records +3, and a
            ' count of 4 records -3.
            Dim LNG_ENVIAR As Long = (LNG_NUEVO_STOCK - LNG_VIEJO_STOCK)

            SQL = "INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO)"
            SQL = SQL & " VALUES (" & LID_LOGIN & ","
            SQL = SQL & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
            SQL = SQL & LID_REF & ","
            SQL = SQL & SQL_FORMATO(LNG_ENVIAR.ToString, 7, 2) & ","
            SQL = SQL & SQL_FORMATO("REGULARIZACION DEL STOCK", 6, 2) & ",0)"

            ' A failed insert stops the loop and leaves the form open, while rows already inserted
            ' remain recorded.
            If Not SQL_QUERY(SQL, "", "") Then MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation) : Exit Sub
        Next
        MsgBox("STOCK ACTUALIZADO CORRECTAMENTE")
        ' The reference list on FRM_REFERENCIAS is reloaded with an empty filter so it shows the
        ' new stock.
        FRM_REFERENCIAS.LLENAR_GRID_REFERENCIAS("")
        MyClass.Dispose()
    End Sub
    Private Sub TXT_DESCRIPCION_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_DESCRIPCION.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ' F2 searches CS_REFERENCIAS for the user's references whose description or brand
                ' contains the trimmed text. Single quotes are doubled so the text stays inside
                ' the SQL literals.
                Dim SQL As String = "SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS "
                SQL = SQL & " WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
                SQL = SQL & " AND (DESCRIPCION LIKE '%" & TXT_DESCRIPCION.Text.Trim.Replace("'", "''") & "%' OR MARCA LIKE '%" & TXT_DESCRIPCION.Text.Trim.Replace("'", "''") & "%')"

                Call FRM_SELECCION.FICHA(SQL, "BUSCAR REFERENCIA")

                ' ID_BUSCADO is read after FICHA returns and becomes the selected reference,
                ' whatever its value.
                LID_REFERENCIA = FRM_SELECCION.ID_BUSCADO

                If LID_REFERENCIA > 0 Then
                    SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & LID_REFERENCIA
                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        SQL = SQL & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        SQL = SQL & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    ' Code and description are reloaded from TBL_REFERENCIAS under the same group
                    ' or user scope as a typed lookup.
                    TXT_REFERENCIA.Text = STR_SCALAR(SQL, "", "")

                    SQL = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & LID_REFERENCIA
                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        SQL = SQL & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        SQL = SQL & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    TXT_DESCRIPCION.Text = STR_SCALAR(SQL, "", "")
                    ' Quantity defaults to 1, as in a typed lookup, and focus moves to it for
                    ' editing.
                    TXT_CANTIDAD.Text = 1
                    TXT_CANTIDAD.Focus()
                End If

        End Select


    End Sub
End Class
