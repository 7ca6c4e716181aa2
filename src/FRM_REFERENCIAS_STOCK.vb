Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.Drawing
''' <summary>
''' Form for counting stock by reference. Each scanned code adds to a counted quantity stored per
''' logged-in user in TBL_REFERENCIAS_STOCK, the grid mirrors those rows, and the count can then be
''' written back as stock. Every handler reads grid cells by position: 0 reference id, 1 code, 2
''' description, 3 PVC, 4 counted quantity, 5 stock.
''' </summary>
Public Class FRM_REFERENCIAS_STOCK

    ''' <summary>
    ''' The steps run in this order: permission check, read-only restrictions, autocomplete, grid
    ''' load, then totals. SUMA_TOTAL reads the grid, so it must run after CARGAR_GRID_REFERENCIAS.
    ''' </summary>
    Private Sub FRM_REFERENCIAS_STOCK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------------------------------------------------------------------------
        'CARGA DEL MODULO PRINCIPAL
        '-----------------------------------------------------------------------------------------------------------------------------------
        '                       COLOR DE FONDO DEL FORMULARIO
        ASIGNAR_COLOR_FORM(Me)

        '                       SEGURIDADES DE USUARIO
        If Not BLN_SEG(INT_BLNSEG.STOCK) Then
            ' Without the STOCK permission the form disposes itself and returns, so none of the
            ' loading below runs.
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' For read-only users only these four buttons are disabled. The barcode box, F2 search and
        ' the grid double-click stay active.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_LIMPIAR.Enabled = False
            CMD_CERRAR.Enabled = False
            CMD_ACTUALIZAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
        End If

        '                       AUTOCOMPLETE
        TXT_CBARRAS.AutoCompleteCustomSource = LISTA_REFERENCIAS
        ' Suggestions come from LISTA_REFERENCIAS, and the rest of a match is appended in place as
        ' the user types.
        TXT_CBARRAS.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        TXT_CBARRAS.AutoCompleteSource = AutoCompleteSource.CustomSource

        '                       CARGAR EL GRID DE REFERENCIAS
        CARGAR_GRID_REFERENCIAS()

        TXT_CBARRAS.Text = ""
        SUMA_TOTAL()

    End Sub

    ''' <summary>
    ''' After confirmation, deletes the double-clicked line from the user's count table, then
    ''' reloads the grid and totals so the screen matches the table.
    ''' </summary>
    Private Sub GRID_REFERENCIAS_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_REFERENCIAS.CellDoubleClick
        Try
            ' Header cells report RowIndex -1, so a double-click there deletes nothing.
            If e.RowIndex < 0 Then Exit Sub

            If MsgBox("¿ESTA SEGURO DE QUE DESEA ELIMINAR LA LINEA?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            Dim Id_t As Long = LNG_FILTRO(GRID_REFERENCIAS.Item(0, e.RowIndex).Value)

            ' The ID_USUARIO condition limits the delete to the current user's rows.
            Dim Query As String = "DELETE FROM TBL_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & Id_t & " AND ID_USUARIO = " & LID_LOGIN

            If SQL_QUERY(Query, "", "") Then
                CARGAR_GRID_REFERENCIAS()
                TXT_CBARRAS.Text = ""
                SUMA_TOTAL()
            Else
                ' On failure the grid is not reloaded and keeps the row.
                MsgBox("ERROR BORRANDO REFERENCIA")
            End If

        Catch ex As Exception
            MsgBox("ERROR BORRANDO REFERENCIA: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Colours each row salmon when stock (column 5) differs from the counted quantity (column 4),
    ''' and green when they match. For example, count 3 and stock 5 give salmon; once CMD_ACTUALIZAR
    ''' sets stock to 3, the row turns green.
    ''' </summary>
    Private Sub GRID_REFERENCIAS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_REFERENCIAS.CellFormatting

        If GRID_REFERENCIAS.Item(5, e.RowIndex).Value <> GRID_REFERENCIAS.Item(4, e.RowIndex).Value Then
            e.CellStyle.BackColor = Drawing.Color.LightSalmon
        Else
            e.CellStyle.BackColor = Drawing.Color.LightGreen
        End If


    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Values both the count and the stock at the PVC in column 3. For example, rows (PVC 2.5,
    ''' count 4, stock 6) and (PVC 1, count 2, stock 2) give a recount of 12, a stock of 17 and a
    ''' difference of -5.
    ''' </summary>
    Private Sub SUMA_TOTAL()
        Dim Suma_stock As Double = 0
        Dim Suma_recuento As Double = 0
        Dim Diferencia As Double = 0

        For Each Fr As DataGridViewRow In GRID_REFERENCIAS.Rows
            ' Depends on the cell values converting to numbers when multiplied, including the
            ' formatted PVC string.
            Suma_stock += Fr.Cells(5).Value * Fr.Cells(3).Value
            Suma_recuento += Fr.Cells(4).Value * Fr.Cells(3).Value
        Next

        ' A negative difference means the counted goods are worth less than the recorded stock.
        Diferencia = Suma_recuento - Suma_stock

        TXT_SUMA_RECUENTO.Text = STR_FORMATO(Suma_recuento, 2, 2)
        TXT_SUMA_STOCK.Text = STR_FORMATO(Suma_stock, 2, 2)
        TXT_DIFERENCIA.Text = STR_FORMATO(Diferencia, 2, 2)

    End Sub

    ''' <summary>
    ''' The grid is cleared first so that reloads never duplicate rows. The current user's count
    ''' rows are then fetched through the web service.
    ''' </summary>
    Private Sub CARGAR_GRID_REFERENCIAS()

        '                           LIMPIAR GRID DE REFERENCIAS
        GRID_REFERENCIAS.Rows.Clear()

        '                           CARGAR EL GRID DE REFERENCIAS
        Try

            Dim Query As String = "SELECT * FROM TBL_REFERENCIAS_STOCK WHERE ID_USUARIO = " & LID_LOGIN

            Dim WS As New SoldaVioWs.Services
            ' The service address is STR_SERVIDOR followed by /Services.asmx.
            WS.Url = STR_SERVIDOR & "/Services.asmx"

            ' DB_DATATABLE receives the query together with STR_TOKEN and STR_BD.
            Dim Dt As DataTable = WS.DB_DATATABLE(Query, STR_TOKEN, STR_BD)
            Dim Dr As DataTableReader = Dt.CreateDataReader
            Do While Dr.Read
                Dim Id_ As Long = LNG_FILTRO(Dr("ID_REFERENCIA").ToString.Trim)
                Dim Cod_ As String = Dr("CODIGO").ToString.Trim
                Dim Desc_ As String = Dr("DESCRIPCION").ToString.Trim
                ' PVC is stored in the grid as a formatted string, while quantity and stock pass
                ' through LNG_FILTRO into Long.
                Dim Pvc_ As String = STR_FORMATO(Dr("PVC").ToString.Trim, 3, 2)
                Dim Cant_ As Long = LNG_FILTRO(Dr("CANTIDAD").ToString.Trim)
                Dim Stock_ As Long = LNG_FILTRO(Dr("STOCK").ToString.Trim)

                GRID_REFERENCIAS.Rows.Add(Id_, Cod_, Desc_, Pvc_, Cant_, Stock_)

                ' Lets the window repaint and handle input while rows are added.
                Application.DoEvents()
            Loop
            Dr.Close()

            WS.Dispose()
            WS = Nothing

        Catch ex As Exception
            ' Because the grid was cleared first, after an error it holds only the rows added
            ' before the failure.
            MsgBox("ERROR CARGANDO REFERENCIAS: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' For each row whose count differs from its stock, records an inventory movement of the
    ''' difference, dated today and described as a regularisation. It then sets the stock to the
    ''' count in both the grid and the table. For example, count 7 and stock 10 record -3 and set
    ''' stock to 7.
    ''' </summary>
    Private Sub CMD_ACTUALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ACTUALIZAR.Click

        If MsgBox("¿DESEA ACTUALIZAR EL STOCK EN BASE AL RECUENTO DE REFERENCIAS?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        For Each Fr As DataGridViewRow In GRID_REFERENCIAS.Rows
            Dim Id_ As Long = LNG_FILTRO(Fr.Cells(0).Value)
            Dim Diferencia As Long = LNG_FILTRO(Fr.Cells(4).Value) - LNG_FILTRO(Fr.Cells(5).Value)

            ' Rows that already match are skipped, so running this twice adds no further
            ' movements.
            If Diferencia <> 0 Then

                Dim Query As String = "INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO)"
                Query &= " VALUES (" & LID_LOGIN & ","
                Query &= SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
                Query &= Id_ & ","
                Query &= SQL_FORMATO(Diferencia.ToString, 7, 2) & ","
                Query &= SQL_FORMATO("REGULARIZACION DEL STOCK", 6, 2) & ",0)"

                ' The stock UPDATE is only attempted after the movement INSERT succeeds. Either
                ' failure stops the loop, and rows processed earlier stay updated.
                If SQL_QUERY(Query, "", "") Then
                    ' The grid cell is changed directly, so the row recolours without a reload.
                    Fr.Cells(5).Value = LNG_FILTRO(Fr.Cells(4).Value)
                    If Not SQL_QUERY("UPDATE TBL_REFERENCIAS_STOCK SET STOCK = " & LNG_FILTRO(Fr.Cells(4).Value) & " WHERE ID_REFERENCIA = " & Id_ & " AND ID_USUARIO = " & LID_LOGIN, "", "") Then
                        MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                Else
                    MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

        Next
        ' Totals are recomputed from the already updated cells instead of reloading from the
        ' table.
        SUMA_TOTAL()
    End Sub

    Private Sub CMD_IMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_IMPRIMIR.Click
        ' Printing is handed to FRM_REPORTS.Ficha with the report file name.
        FRM_REPORTS.Ficha("LISTADO STOCK.rpt", "")
    End Sub

    ''' <summary>
    ''' Closing the inventory adds a count row for every reference of the user that has non-zero
    ''' stock and has not been counted yet. Each such row gets count 0 and its current stock, so it
    ''' shows as a difference that CMD_ACTUALIZAR can regularise to zero.
    ''' </summary>
    Private Sub CMD_CERRAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CERRAR.Click

        '                       PREGUNTARLE AL USUARIO SI ESTA SEGURO DE LO QUE QUIERE HACER
        If MsgBox("¿ESTA SEGURO QUE DESEA CERRAR EL INVENTARIO?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Dim Id_t As String = ""

        For Each Fr As DataGridViewRow In GRID_REFERENCIAS.Rows
            ' Builds a comma list of the counted ids from column 0, e.g. "12,15,".
            Id_t &= Fr.Cells(0).Value & ","
        Next

        ' An empty grid means nothing was counted, and it would also leave the NOT IN list empty.
        If Id_t = "" Then
            MsgBox("NO HA PASADO NINGUN CODIGO POR EL INVENTARIO")
            Exit Sub
        End If

        ' Drops the trailing comma: "12,15," becomes "12,15".
        Id_t = Id_t.Substring(0, Id_t.Length - 1)

        Try

            '           COGEMOS TODAS LAS REFERENCIAS, MENOS LAS QUE YA HEMOS PASADO POR EL INVENTARIO

            Dim Query As String = "SELECT * FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
            ' References already at zero stock are left out, since a zero count would match them
            ' anyway.
            Query &= " AND STOCK <> 0 AND ID NOT IN (" & Id_t & ")"

            Dim Ws As New SoldaVioWs.Services
            Ws.Url = STR_SERVIDOR & "/Services.asmx"

            Dim DT As DataTable = Ws.DB_DATATABLE(Query, STR_TOKEN, STR_BD)
            Dim Dr As DataTableReader = DT.CreateDataReader
            Do While Dr.Read
                Dim Id_ref As Long = LNG_FILTRO(Dr("ID").ToString.Trim)
                Dim Cod_ref As String = Dr("CODIGO").ToString.Trim
                Dim Desc_ref As String = Dr("DESCRIPCION").ToString.Trim
                Dim Pvc_ref As String = STR_FORMATO(Dr("PVC").ToString.Trim, 3, 2)
                Dim Stock As Long = LNG_FILTRO(Dr("STOCK").ToString.Trim)

                Query = "INSERT INTO TBL_REFERENCIAS_STOCK (ID_USUARIO, ID_REFERENCIA, CODIGO, DESCRIPCION, PVC, CANTIDAD, STOCK)"
                Query &= " VALUES (" & LID_LOGIN & ","
                Query &= Id_ref & ","
                Query &= SQL_FORMATO(Cod_ref, 6, 2) & ","
                Query &= SQL_FORMATO(Desc_ref, 6, 2) & ","
                ' Uncounted references go in with CANTIDAD 0 and their current STOCK.
                Query &= SQL_FORMATO(Pvc_ref, 2, 2) & ",0," & Stock & ")"

                ' On a failed insert the loop stops and the grid is reloaded, so it shows whatever
                ' rows were inserted so far.
                If Not SQL_QUERY(Query, "", "") Then
                    MsgBox("ERROR CERRANDO EL INVENTARIO")
                    CARGAR_GRID_REFERENCIAS()
                    SUMA_TOTAL()
                    Exit Sub
                End If
                Application.DoEvents()
            Loop
            Dr.Close()

            Ws.Dispose()
            Ws = Nothing

        Catch ex As Exception
            MsgBox("ERROR CERRANDO EL INVENTARIO: " & ex.Message, MsgBoxStyle.Exclamation)
            ' The same reload happens on an exception, so the grid reflects the partial result.
            CARGAR_GRID_REFERENCIAS()
            SUMA_TOTAL()
            Exit Sub
        End Try

        ' After success the grid shows the counted rows plus the new zero-count rows.
        CARGAR_GRID_REFERENCIAS()
        TXT_CBARRAS.Text = ""
        SUMA_TOTAL()

    End Sub

    ''' <summary>
    ''' Deletes all of the user's count rows, discarding the count without touching stock or
    ''' movements.
    ''' </summary>
    Private Sub CMD_LIMPIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_LIMPIAR.Click
        '                       PREGUNTARLE AL USUARIO SI ESTA SEGURO DE LO QUE QUIERE HACER
        If MsgBox("¿ESTA SEGURO QUE DESEA ELIMINAR TODAS LAS REFERENCIAS ACUMULADAS?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        If Not SQL_QUERY("DELETE FROM TBL_REFERENCIAS_STOCK WHERE ID_USUARIO = " & LID_LOGIN, "", "") Then
            ' The grid is left as it was when the delete fails.
            MsgBox("ERROR ELIMINANDO REFERENCIAS DEL RECUENTO DEL INVENTARIO")
            Exit Sub
        End If

        CARGAR_GRID_REFERENCIAS()
        TXT_CBARRAS.Text = ""
        SUMA_TOTAL()

    End Sub

    ''' <summary>
    ''' F2 searches for a reference and fills in its code. Enter registers one unit of the code
    ''' typed or scanned.
    ''' </summary>
    Private Sub TXT_CBARRAS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_CBARRAS.KeyDown

        Select Case e.KeyCode

            Case Keys.F2

                ' Single quotes are doubled so the filter stays inside the LIKE string literals.
                Dim Filtro As String = TXT_CBARRAS.Text.Trim.Replace("'", "''")

                Dim Query As String = "SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK "
                Query &= " FROM CS_REFERENCIAS "
                Query &= " WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
                ' The filter matches anywhere within the description, family or brand.
                Query &= " AND (DESCRIPCION LIKE '%" & Filtro & "%' OR FAMILIA LIKE '%" & Filtro
                Query &= "%' OR MARCA LIKE '%" & Filtro & "%') "
                Query &= " ORDER BY DESCRIPCION "

                ' FRM_SELECCION.ID_BUSCADO is read after FICHA returns, and a value above 0 is
                ' treated as a selection.
                FRM_SELECCION.FICHA(Query, "BUSCAR REFERENCIA")

                If FRM_SELECCION.ID_BUSCADO > 0 Then
                    ' Only the code of the chosen reference is placed in the box. The user still
                    ' presses Enter to count it.
                    Query = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & FRM_SELECCION.ID_BUSCADO
                    ' When LID_GRUPO is above 0 and BLN_REFERENCIAS is set, references are looked
                    ' up by group; otherwise by user. The Enter branch repeats this rule.
                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        Query &= " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        Query &= " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    TXT_CBARRAS.Text = STR_SCALAR(Query, "", "")
                End If


            Case Keys.Enter

                Dim AccionCorrecta As Boolean = False

                Try

                    Dim Query As String = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
                    Query &= " AND CODIGO = " & SQL_FORMATO(TXT_CBARRAS.Text, 6, 2)

                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        Query &= " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        Query &= " AND ID_USUARIO = " & LID_LOGIN
                    End If


                    ' An id of 0 or less ends the branch with no message, and the text stays in
                    ' the box.
                    Dim Id_ As Long = LNG_SCALAR(Query, "", "")
                    Dim Cant_ As Long = 1

                    If Id_ > 0 Then

                        ' The loop does not stop at a match, so Cant_ comes from the last matching
                        ' row.
                        For Each Fr As DataGridViewRow In GRID_REFERENCIAS.Rows
                            If Fr.Cells(0).Value = Id_ Then
                                ' For example, a row showing 4 makes the UPDATE set CANTIDAD to 5.
                                Cant_ = Fr.Cells(4).Value + 1
                                AccionCorrecta = True
                            End If
                        Next

                        If AccionCorrecta Then
                            Query = "UPDATE TBL_REFERENCIAS_STOCK SET CANTIDAD = " & Cant_
                            Query &= " WHERE ID_REFERENCIA = " & Id_ & " AND ID_USUARIO = " & LID_LOGIN
                        Else
                            ' For a reference not yet counted, code, description and PVC are
                            ' fetched by separate scalar queries, each using the same group or
                            ' user scope.
                            Query = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & Id_
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                Query &= " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                Query &= " AND ID_USUARIO = " & LID_LOGIN
                            End If
                            Dim Cod_b As String = STR_SCALAR(Query, "", "")

                            Query = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & Id_
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                Query &= " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                Query &= " AND ID_USUARIO = " & LID_LOGIN
                            End If
                            Dim Desc_b As String = STR_SCALAR(Query, "", "")

                            Query = "SELECT PVC FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & Id_
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                Query &= " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                Query &= " AND ID_USUARIO = " & LID_LOGIN
                            End If
                            Dim PVc_b As String = STR_SCALAR(Query, "", "")

                            ' Stock is read from CS_REFERENCIAS, and this query is always filtered
                            ' by user regardless of the group setting.
                            Dim Stock_t As Long = LNG_SCALAR("SELECT STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND ID = " & Id_ & " AND ID_USUARIO = " & LID_LOGIN, "", "")


                            Query = "INSERT INTO TBL_REFERENCIAS_STOCK (ID_USUARIO, ID_REFERENCIA, CODIGO, DESCRIPCION, PVC, CANTIDAD, STOCK)"
                            Query &= " VALUES (" & LID_LOGIN & ","
                            Query &= Id_ & ","
                            Query &= SQL_FORMATO(Cod_b, 6, 2) & ","
                            Query &= SQL_FORMATO(Desc_b, 6, 2) & ","
                            Query &= SQL_FORMATO(PVc_b, 2, 2) & ","
                            ' Cant_ is still 1 here, so a new reference starts with a count of
                            ' one.
                            Query &= Cant_ & "," & Stock_t & ")"

                        End If


                        If Query <> "" Then
                            If SQL_QUERY(Query, "", "") Then
                                ' After a successful write the grid and totals are reloaded and
                                ' the box is cleared for the next scan.
                                CARGAR_GRID_REFERENCIAS()
                                TXT_CBARRAS.Text = ""
                                SUMA_TOTAL()
                            Else
                                MsgBox("ERROR REGISTRANDO EL CODIGO", MsgBoxStyle.Exclamation)
                            End If
                        End If

                    End If

                Catch ex As Exception
                    ' Any exception from the lookups or the write is reported, and the text stays
                    ' in the box.
                    MsgBox("ERROR REGISTRANDO EL CODIGO: " & ex.Message, MsgBoxStyle.Exclamation)
                End Try


        End Select

    End Sub

End Class
