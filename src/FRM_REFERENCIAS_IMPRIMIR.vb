''' <summary>
''' Builds a per-user queue of labels in TBL_REFERENCIAS_IMPRIMIR and prints it through a report
''' chosen by the user's label-sheet setting. Rows can be added one reference at a time, by brand,
''' by a range of codes, or for every 7-digit numeric code. The bulk paths can use each item's stock
''' as the copy count, and blank rows can be put before or after the queue. Each change to the queue
''' runs one batch of INSERT or DELETE statements and then calls CARGAR_GRID_REFERENCIAS to reload
''' the grid and the count label. In stock mode, items with no stock go to GRID_STOCK, where
''' CMD_ACTUALIZAR turns the typed real counts into inventory adjustment rows. Load checks access
''' and fills the combos before the grid, and BLN_CARGAR_COMBOS keeps the reference lookup idle
''' until the combos exist.
''' </summary>
Public Class FRM_REFERENCIAS_IMPRIMIR
    ''' <summary>
    ''' Set to True only at the end of CARGAR_COMBOS and never reset, so CBO_REFERENCIA_TextChanged
    ''' ignores the text changes fired while the combo is being filled.
    ''' </summary>
    Dim BLN_CARGAR_COMBOS As Boolean = False
    ''' <summary>
    ''' Id of the reference picked in CBO_REFERENCIA, set only by CBO_REFERENCIA_TextChanged and
    ''' required to be non-zero by CMD_AÑADIR_Click. Several handlers declare a local with the same
    ''' name, which hides this field, so they never change it.
    ''' </summary>
    Dim LID_REFERENCIA As Long = 0
    Private Sub FRM_REFERENCIAS_IMPRIMIR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)

        'salimos si el usuario no tiene accceso
        If (Not BLN_SEG(INT_BLNSEG.REFERENCIAS)) Or (Not BLN_SEG(INT_BLNSEG.STOCK)) Then
            ' Both the REFERENCIAS and the STOCK permissions are needed. If either is missing, the
            ' form is disposed and Exit Sub skips loading any data.
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        'bloqueamos botonera para demo
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            ' Read-only mode disables the editing and printing buttons but still loads the combos
            ' and the grid, so the queue stays visible. The toolstrip menu items are not touched
            ' here.
            CMD_PERSONALIZAR.Enabled = False
            CMD_ESPACIOS.Enabled = False
            CMD_IMPRIMIR.Enabled = False
            CMD_AÑADIR_MARCA.Enabled = False
            CMD_LIMPIAR.Enabled = False
            CMD_AÑADIR_CODIGO.Enabled = False
            CMD_AÑADIR_CANTIDAD.Enabled = False
            CMD_AÑADIR.Enabled = False
            CMD_ACTUALIZAR.Enabled = False
        End If


        ' RD_TODAS selects the TIPO = 1 filter in CMD_IMPRIMIR_Click. A starting quantity of 1
        ' lets CMD_AÑADIR_CANTIDAD_Click pass its zero check without input.
        RD_TODAS.Checked = True
        CMB_CANTIDAD.Text = 1

        'cargamos los combos
        CARGAR()
    End Sub
    Private Sub CARGAR()
        ' Combos are filled first so BLN_CARGAR_COMBOS is already True when the user first types a
        ' reference.
        CARGAR_COMBOS()
        CARGAR_GRID_REFERENCIAS()
    End Sub
    Private Sub CARGAR_GRID_REFERENCIAS()
        Dim STR_CONSULTA As String = ""
        ' The LEFT JOIN keeps queue rows that have no matching reference, such as blank rows with
        ' ID_REFERENCIA 0. ISNULL turns their id and PVC into 0, and MARCA and STOCK stay null.
        ' CODIGO, DESCRIPCION and PVP come from the queue table, so they show the values stored
        ' when the row was queued. Other handlers read the grid by position, with one column ahead
        ' of these: 1 is ID_REFERENCIA, 2 CODIGO, 3 DESCRIPCION and 6 PVP.
        STR_CONSULTA = "SELECT ISNULL(B.ID,0) AS ID_REFERENCIA, A.CODIGO, A.DESCRIPCION, B.MARCA, ISNULL(B.PVC,0) AS PVC, A.PVP, B.STOCK "
        STR_CONSULTA = STR_CONSULTA & " FROM TBL_REFERENCIAS_IMPRIMIR A "
        STR_CONSULTA = STR_CONSULTA & " LEFT JOIN CS_REFERENCIAS B ON A.ID_REFERENCIA = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
        STR_CONSULTA = STR_CONSULTA & " WHERE A.ID_USUARIO = " & LID_LOGIN
        ' The label shows whatever LLENAR_GRID returns after it fills the grid from the query.
        LBL_CUENTA.Text = "Cuenta de etiquetas: " & LLENAR_GRID(Me.GRID_REFERENCIAS, STR_CONSULTA, True, "", "")
    End Sub
    Private Sub CARGAR_COMBOS()
        Dim STR_CONSULTA As String = ""
        STR_CONSULTA = "SELECT * FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
        ' Scope rule repeated across the form: with a group set and BLN_REFERENCIAS on, references
        ' are shared by group; otherwise only the logged-in user's own rows are used.
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_CONSULTA = STR_CONSULTA & " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_CONSULTA = STR_CONSULTA & " AND ID_USUARIO = " & LID_LOGIN
        End If
        STR_CONSULTA = STR_CONSULTA & " ORDER BY CODIGO"
        ' The combo shows CODIGO and holds ID as its value, which the F2 search uses to select by
        ' id.
        LLENAR_COMBO(Me.CBO_REFERENCIA, STR_CONSULTA, "CODIGO", "ID")

        'cargamos los de los codigos de inicio y fin
        STR_CONSULTA = "SELECT * FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ISNUMERIC(CODIGO) = 1 AND LEN(CODIGO) = 7 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_CONSULTA = STR_CONSULTA & " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_CONSULTA = STR_CONSULTA & " AND ID_USUARIO = " & LID_LOGIN
        End If
        STR_CONSULTA = STR_CONSULTA & " ORDER BY CODIGO"
        LLENAR_COMBO(Me.CMB_CODIGO_INICIO, STR_CONSULTA, "CODIGO", "ID")
        LLENAR_COMBO(Me.CMB_CODIGO_FIN, STR_CONSULTA, "CODIGO", "ID")

        'Cargamos las marcas
        STR_CONSULTA = "SELECT '' AS MARCA FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN & " UNION "
        STR_CONSULTA = STR_CONSULTA & " SELECT DISTINCT MARCA FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_CONSULTA = STR_CONSULTA & " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_CONSULTA = STR_CONSULTA & " AND ID_USUARIO = " & LID_LOGIN
        End If
        LLENAR_COMBO(Me.CMB_MARCA, STR_CONSULTA, "MARCA", "MARCA")

        'aqui no puede obviar el cambio 
        BLN_CARGAR_COMBOS = True
    End Sub
    Private Sub GRID_REFERENCIAS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_REFERENCIAS.CellFormatting
        ' Columns with an empty header, such as the clickable column 0, are shaded light green.
        ' All other columns are drawn white.
        If Me.GRID_REFERENCIAS.Columns(e.ColumnIndex).HeaderText = "" Then
            e.CellStyle.BackColor = Color.FromArgb(192, 255, 192)
        Else
            e.CellStyle.BackColor = Color.White
        End If
    End Sub
    Private Sub GRID_REFERENCIAS_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_REFERENCIAS.CellClick
        ' Header clicks have RowIndex -1 and are ignored. Only column 0 acts as the delete button.
        If e.RowIndex < 0 Then Return
        If e.ColumnIndex <> 0 Then Return

        ' Local id read from column 1 of the clicked row. It hides the form-level LID_REFERENCIA.
        Dim LID_REFERENCIA As Long = LNG_FILTRO(GRID_REFERENCIAS.Item(1, e.RowIndex).Value)

        ' Quantity adds insert identical rows, so TOP (1) removes one copy only. Example: 3 queued
        ' copies, one click, 2 remain. Clicking a blank row removes one blank row, since blanks
        ' share ID_REFERENCIA 0.
        Dim STR_CONSULTA As String = "DELETE TOP (1) FROM TBL_REFERENCIAS_IMPRIMIR WHERE ID_REFERENCIA = " & LID_REFERENCIA & " AND ID_USUARIO = " & LID_LOGIN
        ' The grid reloads only when the delete succeeds.
        If SQL_QUERY(STR_CONSULTA, "", "") Then CARGAR_GRID_REFERENCIAS() Else MsgBox("ERROR BORRANDO REFERENCIA")
    End Sub
    Private Sub CMD_IMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_IMPRIMIR.Click
        Dim STR_REPORT As String = ""

        'limitamos el tamaño de las etiquetas 
        Dim LID_AUX_ETIQUETA As Long = LNG_SCALAR("SELECT ETIQUETAS FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, "", "")
        Dim STR_NOMBRE_ETIQUETAS As String = STR_SCALAR("SELECT NOMBRE From TBL_AUX_ETIQUETAS WHERE ID = " & LID_AUX_ETIQUETA, "", "")
        ' An empty name falls into the first case, which acts as the default. A name not listed
        ' here leaves STR_REPORT empty when it reaches FRM_REPORTS.Ficha.
        Select Case STR_NOMBRE_ETIQUETAS
            Case "COPYLAR HC3512", ""
                STR_REPORT = "ETIQUETAS REFERENCIAS (COPYLAR).RPT"
            Case "APLI 1282"
                STR_REPORT = "ETIQUETAS REFERENCIAS (APLI 1282).RPT"
            Case "APLI 10199 LASER"
                STR_REPORT = "ETIQUETAS REFERENCIAS (APLI 10199) L.RPT"
            Case "APLI 10199 TINTA"
                STR_REPORT = "ETIQUETAS REFERENCIAS (APLI 10199) T.RPT"
            Case "APLI 1776 / 1283"
                ' For this sheet the layout also depends on LID_ACTIVIDAD: 3 has its own file, 4
                ' and 8 share one, and any other value gets the third.
                Select Case LID_ACTIVIDAD
                    Case 3
                        STR_REPORT = "ETIQUETAS REFERENCIAS (APLI 1776).rpt"
                    Case 4, 8 'confecciones y moda
                        STR_REPORT = "ETIQUETAS REFERENCIAS 1 (APLI 1776).RPT"
                    Case Else
                        STR_REPORT = "ETIQUETAS REFERENCIAS 2 (APLI 1776).RPT"
                End Select
            Case "APLI 1286"
                Select Case LID_ACTIVIDAD
                    Case 4, 8 'confecciones y moda
                        STR_REPORT = "ETIQUETAS REFERENCIAS 1 (APLI 1286).RPT"
                    Case Else
                        STR_REPORT = "ETIQUETAS REFERENCIAS 2 (APLI 1286).RPT"
                End Select
        End Select

        ' The record filter passed to the report depends on the option button: TIPO = 1 for
        ' RD_TODAS, TIPO = 2 otherwise. The adding handlers switch to RD_SIGUIENTES, so after an
        ' add the default is TIPO = 2.
        If RD_TODAS.Checked = True Then
            FRM_REPORTS.Ficha(STR_REPORT, "{CS_REPORT_ETIQUETAS_REF.TIPO} = 1")
        Else
            FRM_REPORTS.Ficha(STR_REPORT, "{CS_REPORT_ETIQUETAS_REF.TIPO} = 2")
        End If


    End Sub
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    Private Sub CMD_AÑADIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AÑADIR.Click
        Dim STR_CONSULTA As String = ""

        ' The field is filled only by the lookup in CBO_REFERENCIA_TextChanged. If no code was
        ' ever found, the add stops here.
        If LID_REFERENCIA = 0 Then
            MsgBox("DEBE SELECCIONAR UNA REFERENCIA PARA AÑADIR")
            Me.CBO_REFERENCIA.Focus()
            Exit Sub
        End If

        ' OrElse stops CLng from running on non-numeric text. A negative number passes, but then
        ' the loop below runs zero times and nothing is sent.
        If Not IsNumeric(TXT_CANTIDAD.Text) OrElse CLng(TXT_CANTIDAD.Text) = 0 Then
            MsgBox("DEBE SELECCIONAR UNA CANTIDAD PARA AÑADIR")
            Me.TXT_CANTIDAD.Focus()
            Exit Sub
        End If

        STR_CONSULTA = ""
        ' Builds N identical INSERTs in one batch, using the code, description and price as they
        ' stand in the text boxes. Example: quantity 3 queues three rows, so any edits the user
        ' made to the description or price are what gets printed.
        For i As Integer = 1 To CInt(CLng(TXT_CANTIDAD.Text))
            STR_CONSULTA = STR_CONSULTA & "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_USUARIO, ID_REFERENCIA, CODIGO, DESCRIPCION, PVP) VALUES ("
            STR_CONSULTA = STR_CONSULTA & LID_LOGIN & "," & LID_REFERENCIA & ","
            STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(CBO_REFERENCIA.Text, 6, 2) & ","
            STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(TXT_DESCRIPCION.Text, 6, 2) & ","
            STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(TXT_PRECIO.Text, 2, 2) & ");"
        Next
        ' Because of the single-line If, the grid reloads and the inputs are cleared even when the
        ' insert fails.
        If STR_CONSULTA <> "" Then If SQL_QUERY(STR_CONSULTA, "", "") = False Then MsgBox("Error AGREGANDO REFERENCIA PARA IMPRIMIR")
        CARGAR_GRID_REFERENCIAS()

        ' Clearing the combo fires TextChanged, which exits on empty text. LID_REFERENCIA
        ' therefore keeps the last id found.
        CBO_REFERENCIA.Text = ""
        TXT_DESCRIPCION.Text = ""
        TXT_PRECIO.Text = ""
        TXT_CANTIDAD.Text = ""
        RD_SIGUIENTES.Checked = True
    End Sub
    Private Sub CMD_LIMPIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_LIMPIAR.Click
        If MsgBox("¿ESTA SEGURO QUE DESEA ELIMINAR TODAS LAS REFERENCIAS ACUMULADAS?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Deletes the whole queue for this user. If the delete fails, the message is shown and
            ' the screen is left as it was.
            If SQL_QUERY("DELETE FROM TBL_REFERENCIAS_IMPRIMIR WHERE ID_USUARIO = " & LID_LOGIN, "", "") = False Then MsgBox("ERROR ELIMINANDO REFERENCIAS PARA IMPRIMIR") : Exit Sub
            ' The stock grid and the bulk selectors are reset too, so a later adjustment can't use
            ' rows from an earlier run.
            Me.GRID_STOCK.Rows.Clear()
            Me.CMB_MARCA.Text = ""
            ' Setting the value to 0 makes the start/end check in CMD_AÑADIR_CODIGO_Click fail
            ' until both ends are chosen again.
            Me.CMB_CODIGO_INICIO.SelectedValue = 0 : Me.CMB_CODIGO_INICIO.Text = ""
            Me.CMB_CODIGO_FIN.SelectedValue = 0 : Me.CMB_CODIGO_FIN.Text = ""


            RD_TODAS.Checked = True
            CARGAR_GRID_REFERENCIAS()
        End If
    End Sub
    Private Sub CBO_REFERENCIA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBO_REFERENCIA.TextChanged
        Dim STR_CONSULTA As String = ""

        ' The empty Catch drops any lookup error silently. Whatever fields were already filled
        ' stay as they are.
        Try

            'si aun no se han cargado los combos. Salimos
            If BLN_CARGAR_COMBOS = False Then Return
            ' Empty text exits without touching LID_REFERENCIA or the other input boxes.
            Select Case Me.CBO_REFERENCIA.Text
                Case ""
                    Exit Sub
                Case Else
                    'buscamos el id de la referencia
                    STR_CONSULTA = "Select ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 And CODIGO = " & SQL_FORMATO(Me.CBO_REFERENCIA.Text, 6, 2)
                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        STR_CONSULTA = STR_CONSULTA & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_CONSULTA = STR_CONSULTA & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    ' Finds the id by exact code within the group or user scope. A result of 0 or
                    ' less stops here, before the description and price are overwritten.
                    LID_REFERENCIA = LNG_SCALAR(STR_CONSULTA, "", "")

                    If LID_REFERENCIA <= 0 Then Exit Sub

                    'buscamos la descripcion
                    STR_CONSULTA = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        STR_CONSULTA = STR_CONSULTA & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_CONSULTA = STR_CONSULTA & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    ' Description and then price are read by id with the same scope. The price is
                    ' formatted with STR_FORMATO before it is shown.
                    Me.TXT_DESCRIPCION.Text = STR_SCALAR(STR_CONSULTA, "", "")

                    'buscamos el PVP
                    STR_CONSULTA = "SELECT PVP FROM TBL_REFERENCIAS WHERE ID = " & LID_REFERENCIA
                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        STR_CONSULTA = STR_CONSULTA & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_CONSULTA = STR_CONSULTA & " AND ID_USUARIO = " & LID_LOGIN
                    End If

                    'ponemos la cantidad mas probable a 1
                    Me.TXT_PRECIO.Text = STR_FORMATO(STR_SCALAR(STR_CONSULTA, "", ""), 3, 2)
                    ' Quantity defaults to 1, so pressing Enter in TXT_CANTIDAD right away queues
                    ' one copy.
                    Me.TXT_CANTIDAD.Text = "1"

            End Select

        Catch ex As Exception
        End Try

    End Sub
    Private Sub TXT_CANTIDAD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_CANTIDAD.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter runs the same validation and insert as the add button.
                CMD_AÑADIR_Click(sender, e)
        End Select
    End Sub
    Private Sub CMD_AÑADIR_MARCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AÑADIR_MARCA.Click
        Dim STR_CONSULTA As String = ""
        Dim RS_A As DataTableReader
        Dim ws As SoldaVioWs.Services
        Dim DT As DataTable

        ' Rejects the empty brand entry added by the UNION in CARGAR_COMBOS.
        If Me.CMB_MARCA.Text.Trim = "" Then
            MsgBox("DEBE SELECCIONAR UNA MARCA PARA AÑADIR")
            Me.CMB_MARCA.Focus()
            Exit Sub
        End If


        'generamos la consulta
        STR_CONSULTA = " SELECT * FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND MARCA = " & SQL_FORMATO(Me.CMB_MARCA.Text.Trim, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN
        Try
            ' Reads the brand's references through the web service at STR_SERVIDOR, using the
            ' session token and database. That query filters by login only, not by group. The
            ' inserts built below go through SQL_QUERY.
            ws = New SoldaVioWs.Services
            ws.Url = STR_SERVIDOR & "/Services.asmx"

            DT = ws.DB_DATATABLE(STR_CONSULTA, STR_TOKEN, STR_BD)
            RS_A = DT.CreateDataReader

            ' STR_CONSULTA is reused to collect the insert batch. The stock grid is emptied only
            ' in stock mode, so earlier zero-stock rows survive a non-stock add.
            STR_CONSULTA = ""

            'limpiamos el stock
            If Me.CHK_STOCK.Checked = True Then Me.GRID_STOCK.Rows.Clear()

            ' Locals for each row read. LID_REFERENCIA here hides the form-level field.
            Dim LID_REFERENCIA As Long
            Dim STR_CODIGO As String
            Dim STR_DESCRIPCION As String
            Dim DBL_PVP As String
            Dim LNG_STOCK As Long
            'bucle
            Do While RS_A.Read

                LID_REFERENCIA = LNG_FILTRO(RS_A("ID").ToString.Trim)
                STR_CODIGO = RS_A("CODIGO").ToString.Trim
                STR_DESCRIPCION = RS_A("DESCRIPCION").ToString.Trim
                DBL_PVP = CStr(DBL_FILTRO(RS_A("PVP").ToString.Trim))

                'si tenemos que hacerlo por stock entonces
                If Me.CHK_STOCK.Checked = True Then

                    ' Stock mode: a stock of 0 or less adds no labels. Instead it puts a row in
                    ' GRID_STOCK holding a running number, the id, code, description and a real
                    ' count of 0. A stock of N queues N labels. Example: stock 3 gives three
                    ' inserts, and stock -1 gives one GRID_STOCK row.
                    LNG_STOCK = LNG_FILTRO(RS_A("STOCK").ToString)
                    If LNG_STOCK <= 0 Then
                        ' Column 4 is the real count that CMD_ACTUALIZAR_Click reads back after
                        ' the user edits it.
                        Me.GRID_STOCK.Rows.Add(Me.GRID_STOCK.Rows.Count + 1, LID_REFERENCIA, RS_A("CODIGO").ToString, RS_A("DESCRIPCION").ToString, 0)
                        GoTo SIGUIENTE1
                    End If

                    'bucle por stock
                    For j As Integer = 1 To LNG_STOCK
                        STR_CONSULTA = STR_CONSULTA & "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_USUARIO, ID_REFERENCIA, CODIGO, DESCRIPCION, PVP) VALUES ("
                        STR_CONSULTA = STR_CONSULTA & LID_LOGIN & "," & LID_REFERENCIA & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_CODIGO, 6, 2) & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_DESCRIPCION, 6, 2) & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(DBL_PVP, 2, 2) & ");"
                    Next
                    ' Skips the single-copy insert used when stock mode is off.
                    GoTo SIGUIENTE1
                End If

                ' Without stock mode, each reference of the brand gets exactly one label.
                STR_CONSULTA = STR_CONSULTA & "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_USUARIO, ID_REFERENCIA, CODIGO, DESCRIPCION, PVP) VALUES ("
                STR_CONSULTA = STR_CONSULTA & LID_LOGIN & "," & LID_REFERENCIA & ","
                STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_CODIGO, 6, 2) & ","
                STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_DESCRIPCION, 6, 2) & ","
                STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(DBL_PVP, 2, 2) & ");"

SIGUIENTE1:
                'siguiente registro
            Loop

            ' The whole batch is sent in one call. Any error from the service or the reader shows
            ' the message, and the grid reloads after the Try either way.
            If STR_CONSULTA <> "" Then If SQL_QUERY(STR_CONSULTA, "", "") = False Then MsgBox("ERROR AGREGANDO REFERENCIA PARA IMPRIMIR")

            RS_A.Close()
            ws.Dispose() : ws = Nothing
        Catch ex As Exception
            MsgBox("ERROR AGREGANDO REFERENCIA PARA IMPRIMIR: " & ex.Message)
        End Try

        'acuralizamos el grid
        CARGAR_GRID_REFERENCIAS()

    End Sub
    Private Sub TXT_DESCRIPCION_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_DESCRIPCION.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                Dim STR_CONSULTA As String = ""
                Dim LID_BUSCADO As Long
                Dim STR_BUSCAR As String = Me.TXT_DESCRIPCION.Text.Trim.Replace("'", "''")
                ' Typed apostrophes are doubled so they stay inside the LIKE literals. The text is
                ' matched against both description and brand.
                STR_CONSULTA = "SELECT ID, CODIGO, DESCRIPCION, MARCA, PVP, STOCK FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
                STR_CONSULTA = STR_CONSULTA & " AND (DESCRIPCION LIKE '%" & STR_BUSCAR & "%' OR MARCA LIKE '%" & STR_BUSCAR & "%')"
                FRM_SELECCION.FICHA(STR_CONSULTA, "BUSCAR REFERENCIA")
                ' ID_BUSCADO is read once the selection form returns, and 0 or less means nothing
                ' was chosen. Selecting by value changes the combo text, so
                ' CBO_REFERENCIA_TextChanged runs its lookup, which sets the id, price and
                ' quantity.
                LID_BUSCADO = FRM_SELECCION.ID_BUSCADO
                If LID_BUSCADO > 0 Then
                    Me.CBO_REFERENCIA.SelectedValue = LID_BUSCADO
                    STR_CONSULTA = "SELECT DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = " & LID_BUSCADO
                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        STR_CONSULTA = STR_CONSULTA & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_CONSULTA = STR_CONSULTA & " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    Me.TXT_DESCRIPCION.Text = STR_SCALAR(STR_CONSULTA, "", "")
                End If

        End Select

    End Sub
    Private Sub CMD_AÑADIR_CODIGO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AÑADIR_CODIGO.Click
        Dim STR_CONSULTA As String = ""
        Dim RS_A As DataTableReader
        Dim ws As SoldaVioWs.Services
        Dim DT As DataTable

        ' Both ends must be chosen. The order is not checked: if the start code sorts after the
        ' end code, BETWEEN matches nothing and no labels are added.
        If CMB_CODIGO_INICIO.SelectedValue = 0 Or CMB_CODIGO_FIN.SelectedValue = 0 Then
            MsgBox("SELECCIONE LA REFERENCIA DE INICIO Y DE FIN")
            Exit Sub
        End If

        ' The range is compared as text and the 7-digit numeric filter is not repeated here. Any
        ' code that sorts between the two ends is included.
        STR_CONSULTA = "Select * FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_CONSULTA = STR_CONSULTA & " And CODIGO BETWEEN " & SQL_FORMATO(CMB_CODIGO_INICIO.Text, 6, 2)
        STR_CONSULTA = STR_CONSULTA & " And " & SQL_FORMATO(CMB_CODIGO_FIN.Text, 6, 2)
        Try

            ws = New SoldaVioWs.Services
            ws.Url = STR_SERVIDOR & "/Services.asmx"

            DT = ws.DB_DATATABLE(STR_CONSULTA, STR_TOKEN, STR_BD)
            RS_A = DT.CreateDataReader

            STR_CONSULTA = ""

            'limpiamos el stock
            If Me.CHK_STOCK.Checked = True Then Me.GRID_STOCK.Rows.Clear()

            Dim LID_REFERENCIA As Long
            Dim STR_CODIGO As String
            Dim STR_DESCRIPCION As String
            Dim DBL_PVP As String
            Dim LNG_STOCK As Long
            'bucle
            Do While RS_A.Read


                ' Each row follows the same stock and non-stock rules as CMD_AÑADIR_MARCA_Click.
                LID_REFERENCIA = LNG_FILTRO(RS_A("ID").ToString)
                STR_CODIGO = RS_A("CODIGO").ToString.Trim
                STR_DESCRIPCION = RS_A("DESCRIPCION").ToString.Trim
                DBL_PVP = CStr(DBL_FILTRO(RS_A("PVP").ToString.Trim))

                'si tenemos que hacerlo por stock entonces
                If Me.CHK_STOCK.Checked = True Then

                    ' Zero or negative stock goes to GRID_STOCK for counting; a stock of N queues
                    ' N copies.
                    LNG_STOCK = LNG_FILTRO(RS_A("STOCK").ToString)
                    If LNG_STOCK <= 0 Then
                        Me.GRID_STOCK.Rows.Add(Me.GRID_STOCK.Rows.Count + 1, LID_REFERENCIA, RS_A("CODIGO").ToString, RS_A("DESCRIPCION").ToString, 0)
                        GoTo SIGUIENTE1
                    End If

                    'bucle por stock
                    For j As Integer = 1 To LNG_STOCK
                        STR_CONSULTA = STR_CONSULTA & "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_USUARIO, ID_REFERENCIA, CODIGO, DESCRIPCION, PVP) VALUES ("
                        STR_CONSULTA = STR_CONSULTA & LID_LOGIN & "," & LID_REFERENCIA & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_CODIGO, 6, 2) & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_DESCRIPCION, 6, 2) & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(DBL_PVP, 2, 2) & ");"
                    Next
                    GoTo SIGUIENTE1
                End If

                ' Non-stock mode queues one label per reference in the range.
                STR_CONSULTA = STR_CONSULTA & "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_USUARIO, ID_REFERENCIA, CODIGO, DESCRIPCION, PVP) VALUES ("
                STR_CONSULTA = STR_CONSULTA & LID_LOGIN & "," & LID_REFERENCIA & ","
                STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_CODIGO, 6, 2) & ","
                STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_DESCRIPCION, 6, 2) & ","
                STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(DBL_PVP, 2, 2) & ");"

SIGUIENTE1:
                'siguiente registro
            Loop

            ' Here the reader is closed and the service disposed before the insert batch runs.
            RS_A.Close()
            ws.Dispose() : ws = Nothing
            If STR_CONSULTA <> "" Then If SQL_QUERY(STR_CONSULTA, "", "") = False Then MsgBox("Error AGREGANDO REFERENCIA PARA IMPRIMIR")


        Catch ex As Exception
            MsgBox("ERROR AGREGANDO REFERENCIA PARA IMPRIMIR: " & ex.Message)
        End Try

        'acuralizamos el grid
        CARGAR_GRID_REFERENCIAS()

    End Sub
    Private Sub EspaciosEnBlancoAlInicioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EspaciosEnBlancoAlInicioToolStripMenuItem.Click
        ' Rebuilds the queue so that the blank rows come first. It deletes every row, inserts N
        ' blanks, then re-inserts the rows still shown in the grid.
        Dim LNG_ETIQUETAS_BLANCO As Long = LNG_FILTRO(InputBox("INTRODUZCA LA CANTIDAD DE ESPACIOS EN BLANCO"))
        Dim STR_CONSULTA As String = ""
        ' A count of 0 or less is rejected before anything is deleted.
        If LNG_ETIQUETAS_BLANCO <= 0 Then
            MsgBox("DEBE INTRODUCIR UN VALOR NUMERICO SUPERIOR A 0")
            Exit Sub
        End If
        ' The grid is not reloaded until the end, so it still holds the old rows after this delete
        ' and is the only source used to restore them. If a later batch fails, the method exits
        ' without reloading.
        If SQL_QUERY("DELETE FROM TBL_REFERENCIAS_IMPRIMIR WHERE ID_USUARIO = " & LID_LOGIN, "", "") = False Then MsgBox("ERROR ELIMINANDO REFERENCIAS PARA IMPRIMIR") : Exit Sub
        'ahora añadimos las vacias
        STR_CONSULTA = ""
        For i As Long = 1 To LNG_ETIQUETAS_BLANCO
            ' Blank rows carry ID_REFERENCIA 0 and PVP 0, with no code or description. They show
            ' in the grid through the LEFT JOIN in CARGAR_GRID_REFERENCIAS_Grid.
            STR_CONSULTA = STR_CONSULTA & "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_USUARIO, ID_REFERENCIA, PVP) VALUES (" & LID_LOGIN & ",0,0);"
        Next
        If STR_CONSULTA <> "" Then If SQL_QUERY(STR_CONSULTA, "", "") = False Then MsgBox("ERROR AGREGANDO REFERENCIA PARA IMPRIMIR") : Exit Sub

        If GRID_REFERENCIAS.Rows.Count > 0 Then
            STR_CONSULTA = ""

            'ahora añadimos las que hay
            Dim LID_REFERENCIA As Long
            Dim STR_CODIGO As String
            Dim STR_DESCRIPCION As String
            Dim DBL_PVP As String

            For Each row As DataGridViewRow In GRID_REFERENCIAS.Rows
                ' Values are read by grid position: 1 id, 2 code, 3 description, 6 price, matching
                ' the column order of CARGAR_GRID_REFERENCIAS.
                LID_REFERENCIA = LNG_FILTRO(row.Cells(1).Value)
                STR_CODIGO = STR_FILTRO(row.Cells(2).Value)
                STR_DESCRIPCION = STR_FILTRO(row.Cells(3).Value)
                DBL_PVP = DBL_FILTRO(row.Cells(6).Value)
                STR_CONSULTA = STR_CONSULTA & "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_USUARIO, ID_REFERENCIA, CODIGO, DESCRIPCION, PVP) " & _
                                      " VALUES (" & LID_LOGIN & "," & LID_REFERENCIA & ","
                STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_CODIGO, 6, 2) & ","
                STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_DESCRIPCION, 6, 2) & ","
                STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(DBL_PVP, 2, 2) & ");"
            Next
            If STR_CONSULTA <> "" Then If SQL_QUERY(STR_CONSULTA, "", "") = False Then MsgBox("Error AGREGANDO REFERENCIA PARA IMPRIMIR") : Exit Sub
        End If


        CARGAR_GRID_REFERENCIAS()

        CBO_REFERENCIA.Text = ""
        TXT_DESCRIPCION.Text = ""
        TXT_PRECIO.Text = ""
        TXT_CANTIDAD.Text = ""
        RD_SIGUIENTES.Checked = True
    End Sub
    Private Sub InsertarAlFinalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarAlFinalToolStripMenuItem.Click
        ' Appends N blank rows after the current queue without deleting anything.
        Dim LNG_ETIQUETAS_BLANCO As Long = LNG_FILTRO(InputBox("INTRODUZCA LA CANTIDAD DE ESPACIOS EN BLANCO"))
        Dim STR_CONSULTA As String = ""

        If LNG_ETIQUETAS_BLANCO <= 0 Then
            MsgBox("DEBE INTRODUCIR UN VALOR NUMERICO SUPERIOR A 0")
            Exit Sub
        End If

        For i As Long = 1 To LNG_ETIQUETAS_BLANCO
            STR_CONSULTA = STR_CONSULTA & "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_USUARIO, ID_REFERENCIA, PVP) VALUES (" & LID_LOGIN & ",0,0);"
        Next

        If STR_CONSULTA <> "" Then If SQL_QUERY(STR_CONSULTA, "", "") = False Then MsgBox("ERROR AGREGANDO REFERENCIA PARA IMPRIMIR") : Exit Sub

        CARGAR_GRID_REFERENCIAS()

        CBO_REFERENCIA.Text = ""
        TXT_DESCRIPCION.Text = ""
        TXT_PRECIO.Text = ""
        TXT_CANTIDAD.Text = ""
        RD_SIGUIENTES.Checked = True

    End Sub
    Private Sub CMD_ACTUALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ACTUALIZAR.Click
        Dim STR_CONSULTA As String = ""
        ' Each GRID_STOCK row becomes one inventory row. The real count typed in column 4 is
        ' compared with the quantity in CS_REFERENCIAS_STOCK.
        If Me.GRID_STOCK.Rows.Count = 0 Then Exit Sub

        STR_CONSULTA = ""
        Dim LID_REFERENCIA As Long
        Dim LNG_TEORICO As Long
        Dim LNG_REAL As Long
        Dim LNG_DIFERENCIA As Long

        For i As Integer = 0 To Me.GRID_STOCK.Rows.Count - 1
            LID_REFERENCIA = LNG_FILTRO(Me.GRID_STOCK.Item(1, i).Value)
            LNG_REAL = LNG_FILTRO(Me.GRID_STOCK.Item(4, i).Value)
            'Sacamos el valor teorico
            LNG_TEORICO = LNG_SCALAR("Select CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & LID_REFERENCIA & " AND ID_USUARIO = " & LID_LOGIN, "", "")

            'calculamos la diferencia
            LNG_DIFERENCIA = LNG_REAL - LNG_TEORICO
            STR_CONSULTA = STR_CONSULTA & "INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO)"
            STR_CONSULTA = STR_CONSULTA & " VALUES (" & LID_LOGIN & ","
            ' The date is today's short date string, formatted with SQL_FORMATO type 1.
            STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(Today.ToShortDateString(), 1, 2) & ","
            STR_CONSULTA = STR_CONSULTA & LID_REFERENCIA & ","
            STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(LNG_DIFERENCIA.ToString, 7, 2) & ","
            STR_CONSULTA = STR_CONSULTA & SQL_FORMATO("REGULARIZACION DEL STOCK", 6, 2) & ",0);"
        Next
        ' All rows are sent as one batch. On failure the stock grid is kept, so the user can try
        ' again.
        If STR_CONSULTA <> "" Then If SQL_QUERY(STR_CONSULTA, "", "") = False Then MsgBox("Error ACTUALIZANDO", MsgBoxStyle.Exclamation) : Exit Sub

        MsgBox("STOCK ACTUALIZADO CORRECTAMENTE")
        Me.GRID_STOCK.Rows.Clear()
        ' Refreshes the FRM_REFERENCIAS grid through its default instance so the new stock shows
        ' there.
        FRM_REFERENCIAS.LLENAR_GRID_REFERENCIAS("")
    End Sub
    Private Sub CMD_AÑADIR_CANTIDAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_AÑADIR_CANTIDAD.Click
        Dim STR_CONSULTA As String = ""

        ' A non-zero quantity is required even in stock mode, where the stock count is used
        ' instead.
        If LNG_FILTRO(Me.CMB_CANTIDAD.Text) = 0 Then
            MsgBox("SELECCIONE LA CANTIDAD ANTES DE AÑADIR LAS REFERENCIAS")
            Exit Sub
        End If

        Dim RS_A As DataTableReader
        Dim ws As SoldaVioWs.Services
        Dim DT As DataTable

        'generamos la consulta
        STR_CONSULTA = "Select * FROM CS_REFERENCIAS WHERE ELIMINADO = 0 And ISNUMERIC(CODIGO) = 1 And LEN(CODIGO) = 7 AND ID_USUARIO = " & LID_LOGIN
        Try

            ws = New SoldaVioWs.Services
            ws.Url = STR_SERVIDOR & "/Services.asmx"

            DT = ws.DB_DATATABLE(STR_CONSULTA, STR_TOKEN, STR_BD)
            RS_A = DT.CreateDataReader

            STR_CONSULTA = ""

            'limpiamos el stock
            If Me.CHK_STOCK.Checked = True Then Me.GRID_STOCK.Rows.Clear()

            Dim LID_REFERENCIA As Long
            Dim STR_CODIGO As String
            Dim STR_DESCRIPCION As String
            Dim DBL_PVP As String
            Dim LNG_STOCK As Long
            'bucle
            Do While RS_A.Read

                LID_REFERENCIA = LNG_FILTRO(RS_A("ID").ToString)
                STR_CODIGO = RS_A("CODIGO").ToString.Trim
                STR_DESCRIPCION = RS_A("DESCRIPCION").ToString.Trim
                DBL_PVP = CStr(DBL_FILTRO(RS_A("PVP").ToString.Trim))

                'si tenemos que hacerlo por stock entonces
                If Me.CHK_STOCK.Checked = True Then

                    LNG_STOCK = LNG_FILTRO(RS_A("STOCK").ToString)
                    If LNG_STOCK <= 0 Then
                        Me.GRID_STOCK.Rows.Add(Me.GRID_STOCK.Rows.Count + 1, LID_REFERENCIA, RS_A("CODIGO").ToString, RS_A("DESCRIPCION").ToString, 0)
                        GoTo SIGUIENTE1
                    End If

                    'bucle por stock
                    For j As Integer = 1 To LNG_STOCK
                        STR_CONSULTA = STR_CONSULTA & "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_USUARIO, ID_REFERENCIA, CODIGO, DESCRIPCION, PVP) VALUES ("
                        STR_CONSULTA = STR_CONSULTA & LID_LOGIN & "," & LID_REFERENCIA & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_CODIGO, 6, 2) & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_DESCRIPCION, 6, 2) & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(DBL_PVP, 2, 2) & ");"
                    Next
                Else
                    'bucle por cantidad
                    For j As Integer = 1 To LNG_FILTRO(Me.CMB_CANTIDAD.Text)
                        STR_CONSULTA = STR_CONSULTA & "INSERT INTO TBL_REFERENCIAS_IMPRIMIR (ID_USUARIO, ID_REFERENCIA, CODIGO, DESCRIPCION, PVP) VALUES ("
                        STR_CONSULTA = STR_CONSULTA & LID_LOGIN & "," & LID_REFERENCIA & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_CODIGO, 6, 2) & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(STR_DESCRIPCION, 6, 2) & ","
                        STR_CONSULTA = STR_CONSULTA & SQL_FORMATO(DBL_PVP, 2, 2) & ");"
                    Next
                End If

SIGUIENTE1:
                'siguiente registro
            Loop

            RS_A.Close()
            ws.Dispose() : ws = Nothing

            If STR_CONSULTA <> "" Then If SQL_QUERY(STR_CONSULTA, "", "") = False Then MsgBox("Error AGREGANDO REFERENCIA PARA IMPRIMIR")


        Catch ex As Exception
            ' Unlike the brand and range handlers, this one also disposes the service client when
            ' an error occurs.
            If ws IsNot Nothing Then ws.Dispose() : ws = Nothing
            MsgBox("ERROR AGREGANDO REFERENCIA PARA IMPRIMIR: " & ex.Message)
        End Try

        'acuralizamos el grid
        CARGAR_GRID_REFERENCIAS()

    End Sub
    Private Sub CMD_PERSONALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PERSONALIZAR.Click
        ' Opens the configuration dialog modally. CMD_IMPRIMIR_Click reads the label-sheet setting
        ' again on each print, so nothing is reloaded here.
        FRM_FACTURAS_CONFIGURACION.ShowDialog()
    End Sub
End Class
