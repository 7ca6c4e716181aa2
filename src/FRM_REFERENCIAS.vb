' Lists a user's or group's product references in a grid and runs the actions around them: search,
' group filter, soft delete, and stock export and import. Load checks permissions, fills the group
' combo and fills the grid. After that, most actions go back through LLENAR_GRID_REFERENCIAS,
' which rebuilds the SQL from the current combo, search text and column flags. These include a
' search typed and then left for one second, a group choice, the F9/F10 toggles and closing a tool
' dialog. Export and import briefly load GRID_REFERENCIAS with a fixed ten-column stock query,
' read it by column index, then restore the normal view. BLN_CARGADO and BLN_IMPORTANDO block
' handlers that would otherwise requery the grid too early or mid-import.
Imports System.IO
Public Class FRM_REFERENCIAS
    Private LID_LOCAL As Long
    ''' <summary>
    ''' F9 toggles this flag. When it is True, the grid query adds the PVC column just before PVP.
    ''' </summary>
    Dim BOOL_PVC As Boolean = False
    ''' <summary>
    ''' F10 toggles this flag. When it is True, the grid query adds the SSEG column just after PVP.
    ''' </summary>
    Dim BOOL_SSEG As Boolean = False
    ''' <summary>
    ''' Stays False until Load has filled the combo and restored the saved group. Until then,
    ''' SelectedIndexChanged neither requeries nor overwrites the saved setting, and the grid query
    ''' ignores the group.
    ''' </summary>
    Dim BLN_CARGADO As Boolean = False
    ''' <summary>
    ''' True while the stock import loop reads GRID_REFERENCIAS. The loop calls DoEvents, so timer
    ''' ticks and key presses can run mid-loop; they check this flag so they don't replace the rows
    ''' being read.
    ''' </summary>
    Dim BLN_IMPORTANDO As Boolean = False

    ''' <summary>
    ''' Delays the search until typing stops. TextChanged restarts the timer, and its Tick handler,
    ''' wired at the end of Load with a 1000 ms interval, requeries once.
    ''' </summary>
    Private tmrTimeNew As New Windows.Forms.Timer()

    Private Sub FRM_REFERENCIAS_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub
    Private Sub FRM_REFERENCIAS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Forces the form back to borderless after every resize. The check avoids reassigning a
        ' style that is already None.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        ' Ficha(2, 0) is the call used for a new reference, while a double-clicked row uses
        ' Ficha(1, id). The lines below run once this call returns.
        FRM_REFERENCIAS_DETALLE.Ficha(2, 0)
        ' The shared reference list and table are reloaded on a separate thread that is not
        ' awaited, while the grid below is requeried on this thread.
        Dim T As New System.Threading.Thread(AddressOf CARGA_REFERENCIAS)
        T.Start()
        LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
        TXT_BUSCAR.Focus()
    End Sub
    Private Sub CARGA_REFERENCIAS()
        ' Refreshes the module-level LISTA_REFERENCIAS and DT_REFERENCIAS. This runs off the UI
        ' thread and touches no controls.
        LISTA_REFERENCIAS = RECARGAR_REFERENCIAS()
        DT_REFERENCIAS = DTT_REFERENCIAS_CARGA()
    End Sub
    Private Sub FRM_REFERENCIAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        ' Without BLN_SEG(INT_BLNSEG.REFERENCIAS), the form shows the message and disposes itself.
        If BLN_SEG(INT_BLNSEG.REFERENCIAS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' BLN_SEG(INT_BLNSEG.SOLOLECTURA) disables creating, tools and deleting. BLN_SEG(INT_BLNSEG.ELIMINARADMIN) disables deleting only.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            CMD_NUEVO.Enabled = False
            CMD_CONSUMO.Enabled = False
            CMD_ELIMINAR.Enabled = False
        End If

        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = True Then CMD_ELIMINAR.Enabled = False
        ' Each stock menu entry is set straight from the STOCK permission, so here it can be
        ' enabled as well as disabled.
        Me.RealizarInventarioToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.STOCK)
        Me.CambiarStockToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.STOCK)
        Me.ImprimirEtiquetasToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.STOCK)
        Me.ExportarStockToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.STOCK)
        Me.ImportarStockToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.STOCK)
        If BLN_SEG(INT_BLNSEG.AUXILIARES) = False Then
            Me.CambiarIVAToolStripMenuItem.Enabled = False
            Me.IncrementoDePreciosToolStripMenuItem.Enabled = False
        End If
        Dim STR_SQL As String = ""
        STR_SQL = "SELECT 'TODOS' AS GRUPO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        STR_SQL += " UNION "
        STR_SQL += " SELECT DISTINCT GRUPO FROM CS_REFERENCIAS WHERE ELIMINADO = 0 AND LEN(GRUPO) > 0 AND ID_USUARIO = " & LID_LOGIN
        LLENAR_COMBO(Me.CMB_GRUPO, STR_SQL, "GRUPO", "GRUPO")
        ' Restores the last group chosen, which CMB_GRUPO_SelectedIndexChanged saves in the VB
        ' registry settings. The empty default means no group filter.
        Me.CMB_GRUPO.Text = GetSetting("ZALVORIO", "SEGURIDAD", "GRUPO", "")
        BLN_CARGADO = True
        ' Importing a reference list is enabled only in group mode, and there BLN_SEG(INT_BLNSEG.ADMIN) controls
        ' the editing actions.
        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
            If BLN_SEG(INT_BLNSEG.ADMIN) = False Then
                CMD_NUEVO.Enabled = False
                CMD_ELIMINAR.Enabled = False
                Me.CambiarIVAToolStripMenuItem.Enabled = False
                Me.IncrementoDePreciosToolStripMenuItem.Enabled = False
                ImportarListadoDeReferenciasToolStripMenuItem.Enabled = False
            End If
        Else
            ImportarListadoDeReferenciasToolStripMenuItem.Enabled = False
        End If
        LLENAR_GRID_REFERENCIAS()
        TXT_BUSCAR.Focus()
        tmrTimeNew.Interval = 1000
        ' The tick handler is attached only after the access check, so a form that disposed itself
        ' earlier in Load never requeries from the timer.
        AddHandler tmrTimeNew.Tick, AddressOf Me.tmrTimeNew_Tick
    End Sub
    ''' <summary>
    ''' Rebuilds the grid query from scratch. With no group and no search, it shows 100 rows from
    ''' TBL_REFERENCIAS without stock columns and with ID_FRECUENTE fixed at 0. Otherwise it reads
    ''' CS_REFERENCIAS with stock, pending quantity and a low-stock flag. Columns 0 to 2 must stay
    ''' ID, ID_FRECUENTE and ID_PRODUCTO, because deletion and cell formatting read them by index.
    ''' </summary>
    Sub LLENAR_GRID_REFERENCIAS(Optional ByVal STR_BUSQUEDA As String = "")
        Dim STR_SQL As String = ""
        If (Me.CMB_GRUPO.Text = "" Or Me.CMB_GRUPO.Text = "TODOS") And STR_BUSQUEDA = "" Then
            STR_SQL += " SELECT TOP 100 A.ID, 0 AS ID_FRECUENTE, A.PRODUCTO AS ID_PRODUCTO, A.CODIGO, "
            STR_SQL += " A.DESCRIPCION_CORTA AS CODIGO2,  A.DESCRIPCION, A.GRUPO, A.MARCA, "
            Select Case LID_ACTIVIDAD
                Case 4, 8
                    STR_SQL += " A.TALLA, A.COLOR, "
            End Select
            If BOOL_PVC = True Then
                STR_SQL += " A.PVC, "
            End If
            ' Example: with PVC on, SSEG off and activity 4, the columns are ID, ID_FRECUENTE,
            ' ID_PRODUCTO, CODIGO, CODIGO2, DESCRIPCION, GRUPO, MARCA, TALLA, COLOR, PVC and PVP.
            STR_SQL += " A.PVP "
            If BOOL_SSEG = True Then
                STR_SQL += ", A.SSEG "
            End If
            STR_SQL += " FROM TBL_REFERENCIAS A "
        Else
            ' ID_FRECUENTE becomes 1 when stock has fallen to or below SSEG, and CellFormatting
            ' turns those rows red.
            STR_SQL += " SELECT A.ID, CASE WHEN A.STOCK <= A.SSEG THEN 1 ELSE 0 END AS ID_FRECUENTE, A.PRODUCTO AS ID_PRODUCTO, A.CODIGO, "
            STR_SQL += " A.DESCRIPCION_CORTA AS CODIGO2,  A.DESCRIPCION, A.GRUPO, A.MARCA, "
            Select Case LID_ACTIVIDAD
                Case 4, 8
                    STR_SQL += " A.TALLA, A.COLOR, "
            End Select
            If BOOL_PVC = True Then
                STR_SQL += " A.PVC, "
            End If
            ' Each optional column here carries its own trailing comma, because STOCK always
            ' follows.
            STR_SQL += " A.PVP, "
            If BOOL_SSEG = True Then
                STR_SQL += " A.SSEG, "
            End If
            STR_SQL += " A.STOCK, "
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                STR_SQL += "A.SC, "
            End If
            STR_SQL += " A.PENDIENTE AS PEND "
            STR_SQL += " FROM CS_REFERENCIAS A "
        End If
        STR_SQL += " WHERE A.ELIMINADO = 0  "
        ' The grid, delete, export and import queries all use this scope rule: in group mode, rows
        ' are limited to the group; otherwise, to the logged-in user.
        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
            STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
        End If
        If STR_BUSQUEDA <> "" Then
            ' Single quotes are doubled so the text stays inside the literal. For example, O'NEIL
            ' becomes O''NEIL and is matched as a substring of description, code, short
            ' description or brand.
            Dim STR_FILTRO As String = STR_BUSQUEDA.Replace("'", "''")
            STR_SQL += " AND (A.DESCRIPCION LIKE '%" & STR_FILTRO
            STR_SQL += "%' OR A.CODIGO LIKE '%" & STR_FILTRO & "%' OR A.DESCRIPCION_CORTA LIKE '%" & STR_FILTRO
            STR_SQL += "%' OR A.MARCA LIKE '%" & STR_FILTRO & "%')"
        End If
        If CMB_GRUPO.Text <> "" And CMB_GRUPO.Text <> "TODOS" And BLN_CARGADO = True Then
            STR_SQL += " AND GRUPO = " & SQL_FORMATO(CMB_GRUPO.Text, 6, 2)
        End If
        ' Login 15 sorts by code, ascending. Every other login sees the highest IDs first, so the
        ' TOP 100 view shows the 100 highest IDs.
        Select Case LID_LOGIN
            Case 15
                STR_SQL += " ORDER BY A.CODIGO ASC"
            Case Else
                STR_SQL += " ORDER BY A.ID DESC"
        End Select
        ' A failing query leaves the method silently, with no message.
        Try
            LLENAR_GRID(GRID_REFERENCIAS, STR_SQL, True, "", "")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Private Sub GRID_REFERENCIAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_REFERENCIAS.DoubleClick
        Try
            If GRID_REFERENCIAS.Rows.Count < 1 Then Exit Sub
            ' The current row and the first visible row are saved before the requery rebinds the
            ' grid, so the user's position can be restored.
            Dim LNG_FILA As Long = GRID_REFERENCIAS.CurrentRow.Index
            Dim LNG_ROW As Integer = GRID_REFERENCIAS.FirstDisplayedScrollingRowIndex

            FRM_REFERENCIAS_DETALLE.Ficha(1, GRID_REFERENCIAS.CurrentRow.Cells("ID").Value)
            Dim T As New System.Threading.Thread(AddressOf CARGA_REFERENCIAS)
            T.Start()
            LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
            ' The selection on the first row is cleared before the saved row is reselected. If the
            ' refreshed grid has fewer rows, the index is out of range and the catch just stops
            ' here.
            GRID_REFERENCIAS.Rows(0).Selected = False
            GRID_REFERENCIAS.FirstDisplayedScrollingRowIndex = LNG_ROW
            GRID_REFERENCIAS.Rows(LNG_FILA).Selected = True
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Private Sub tmrTimeNew_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' During an import, the tick returns without stopping the timer. It therefore fires again
        ' each second and requeries once the flag clears.
        If BLN_IMPORTANDO Then Exit Sub
        ' Stopping first means each burst of typing produces a single requery.
        tmrTimeNew.Stop()
        LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Restarting resets the full 1000 ms wait, so the search runs one second after the last
        ' keystroke.
        tmrTimeNew.Stop()
        tmrTimeNew.Start()
    End Sub
    Private Sub CMB_GRUPO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_GRUPO.SelectedIndexChanged
        ' Ignored while Load fills the combo and restores the saved group.
        If BLN_CARGADO = False Then Exit Sub
        LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
        ' Stores the new group so the next Load restores it.
        SaveSetting("ZALVORIO", "SEGURIDAD", "GRUPO", CMB_GRUPO.Text)
    End Sub
    Private Sub CMD_ELIMINAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CMD_ELIMINAR.Click
        ' Soft-deletes the selected rows by setting ELIMINADO = 1, and only after a Yes at the
        ' confirmation. With no row selected, nothing happens.
        If GRID_REFERENCIAS.Rows.Count = 0 Then
            MsgBox("SELECCIONE LAS REFERENCIAS QUE DESEE ELIMINAR")
            Exit Sub
        End If
        Dim LNG_SELECCION As Long = GRID_REFERENCIAS.SelectedRows.Count
        Dim GRID_DATOS As DataGridViewSelectedRowCollection = GRID_REFERENCIAS.SelectedRows
        Dim STR_REFERENCIAS As String = ""
        If LNG_SELECCION > 0 Then
            If MsgBox("SE HAN ENCONTRADO " & LNG_SELECCION & " REFERENCIAS PARA ELIMINAR, ¿ESTA COMPLETAMENTE SEGURO DE CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                For Each Row As System.Windows.Forms.DataGridViewRow In GRID_DATOS
                    If GRID_REFERENCIAS.Rows.Count > 0 Then
                        ' Column 0 is ID in every grid query. For example, selected IDs 12 and 40
                        ' build "12,40,", and the next line trims the final comma to give "12,40".
                        STR_REFERENCIAS += CLng(Row.Cells(0).Value) & ","
                    End If
                Next
                STR_REFERENCIAS = STR_REFERENCIAS.Substring(0, STR_REFERENCIAS.Length - 1)

                Dim STR_SQL As String = "UPDATE TBL_REFERENCIAS SET ELIMINADO = 1 WHERE ID IN (" & STR_REFERENCIAS & ") "
                ' The same group or user scope as the grid is added, so only rows in that scope
                ' are marked.
                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                End If

                ' On success, the grid is requeried with the current search text so the removed
                ' rows disappear.
                If SQL_QUERY(STR_SQL, "", "") Then
                    LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
                Else
                    MsgBox("ERROR ELIMINADO LAS REFERENCIAS")
                End If
                Exit Sub
            End If
        End If
    End Sub
    Private Sub GRID_REFERENCIAS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GRID_REFERENCIAS.KeyDown
        If BLN_IMPORTANDO Then Exit Sub
        Select Case e.KeyCode
            Case Keys.F9
                If BLN_SEG(INT_BLNSEG.OCULTARPVC) = True Then Exit Sub
                ' F9 toggles the PVC column unless BLN_SEG(INT_BLNSEG.OCULTARPVC) is set. F10 toggles SSEG.
                If BOOL_PVC = False Then
                    BOOL_PVC = True
                Else
                    BOOL_PVC = False
                End If
                ' Requerying makes the column appear or disappear at once, keeping the search
                ' text.
                LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
            Case Keys.F10
                If BOOL_SSEG = False Then
                    BOOL_SSEG = True
                Else
                    BOOL_SSEG = False
                End If
                LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
        End Select
    End Sub

    Private Sub GRID_REFERENCIAS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_REFERENCIAS.CellFormatting
        Try
            ' Column 1 is ID_FRECUENTE and column 2 is ID_PRODUCTO. A cell turns red when stock is
            ' at or below SSEG and the product flag is true. In the TOP 100 view ID_FRECUENTE is
            ' always 0, so nothing turns red there. Values that can't be compared fall into the
            ' empty catch.
            If GRID_REFERENCIAS.Item(1, e.RowIndex).Value = 1 And GRID_REFERENCIAS.Item(2, e.RowIndex).Value = True Then
                e.CellStyle.ForeColor = Color.Red
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CambiarStockToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CambiarStockToolStripMenuItem.Click
        ' Each tool dialog is modal, and the grid is requeried afterwards, keeping the search
        ' text, so changes made in the dialog show.
        FRM_REFERENCIAS_CONSUMO.ShowDialog()
        LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
        TXT_BUSCAR.Focus()
    End Sub
    Private Sub RealizarInventarioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RealizarInventarioToolStripMenuItem.Click
        FRM_REFERENCIAS_STOCK.ShowDialog()
        LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
        TXT_BUSCAR.Focus()
    End Sub
    Private Sub CambiarIVAToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CambiarIVAToolStripMenuItem.Click
        FRM_REFERENCIAS_IVA.ShowDialog()
        LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
        TXT_BUSCAR.Focus()
    End Sub
    Private Sub IncrementoDePreciosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IncrementoDePreciosToolStripMenuItem.Click
        FRM_REFERENCIAS_INCREMENTO.ShowDialog()
        LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
        TXT_BUSCAR.Focus()
    End Sub
    Private Sub ImprimirEtiquetasToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImprimirEtiquetasToolStripMenuItem.Click
        FRM_REFERENCIAS_IMPRIMIR.ShowDialog()
    End Sub
    Private Sub ImportarListadoDeReferenciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarListadoDeReferenciasToolStripMenuItem.Click
    End Sub

    Private Sub CMD_VIDEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VIDEO.Click
        Try
            Dim STR_RUTA As String = ""
            Dim objProcess As New Process()
            STR_RUTA = "https://youtu.be/AyudaRefs01"
            ' Hands the fixed help address to the shell so the default handler opens it. Any
            ' failure to start it is ignored.
            objProcess.StartInfo.FileName = STR_RUTA
            objProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            objProcess.Start()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ExportarStockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarStockToolStripMenuItem.Click
        ' Writes the stock of every reference in scope to a semicolon-separated file, in the
        ' layout the stock import reads back.
        Dim STR_RUTA As String = ""
        Dim SFD As SaveFileDialog = New SaveFileDialog()
        SFD.Filter = "Archivo de texto (*.csv)|*.csv"
        If SFD.ShowDialog() = DialogResult.OK Then
            STR_RUTA = SFD.FileName
        End If
        ' Cancelling the dialog leaves the path empty and ends the export here.
        If STR_RUTA = "" Then Exit Sub

        Dim FI As FileInfo
        FI = New FileInfo(STR_RUTA)
        Dim SW As StreamWriter
        ' The file is created, or overwritten, before the data is queried, so an empty result
        ' still leaves an empty file.
        SW = File.CreateText(STR_RUTA)

        ' This fixed ten-column layout is loaded into GRID_REFERENCIAS itself. Column 0 is ID and
        ' column 9 is STOCK, the positions the import expects.
        Dim STR_SQL As String = " SELECT A.ID, A.PRODUCTO AS ID_PRODUCTO, 0 AS ID_FRECUENTE, A.CODIGO, A.DESCRIPCION_CORTA AS CODIGO2, A.DESCRIPCION, A.GRUPO, A.MARCA, A.PVP, A.STOCK"
        STR_SQL += " FROM CS_REFERENCIAS A WHERE A.ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
            STR_SQL += " AND A.ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL += " AND A.ID_USUARIO = " & LID_LOGIN
        End If

        Try
            ' A failing query is ignored, and the row count below decides what happens next.
            LLENAR_GRID(GRID_REFERENCIAS, STR_SQL, True, "", "")
        Catch ex As Exception
        End Try
        Dim LNG_REGISTROS As Long = GRID_REFERENCIAS.Rows.Count
        If LNG_REGISTROS = 0 Then
            SW.Close()
            ' Restores the normal grid view, with no search text, since the export query replaced
            ' it.
            LLENAR_GRID_REFERENCIAS()
            MsgBox("no hay referencias con stock para exportar")
            Exit Sub
        Else
            Try
                For Each Row As System.Windows.Forms.DataGridViewRow In GRID_REFERENCIAS.Rows
                    Dim STR_LINEA As String = ""
                    ' Cells 0 to 9 each end in a semicolon, so a line such as 7;3;0;A1;...;12;
                    ' holds ten values plus an empty eleventh field. No header line is written.
                    For I As Integer = 0 To 9
                        STR_LINEA = STR_LINEA & Row.Cells(I).Value & ";"
                    Next
                    SW.WriteLine(STR_LINEA)

                Next
            Catch ex As Exception
                SW.Close()
                MsgBox("ERROR EN LA EXPORTACION")
                Exit Sub
            End Try
        End If
        SW.Flush()
        SW.Close()

        LLENAR_GRID_REFERENCIAS()
        MsgBox("EXPORTACION FINALIZADA CORRECTAMENTE")
    End Sub

    Private Sub ImportarStockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarStockToolStripMenuItem.Click
        ' Reads a file in the export layout and records a stock adjustment for each reference
        ' whose stock differs from the current grid value.
        Dim STR_SQL As String = ""
        Dim STR_RUTA As String = ""
        Dim OFD As OpenFileDialog = New OpenFileDialog()
        OFD.Filter = "Archivo de texto (*.csv)|*.csv"
        If OFD.ShowDialog() = DialogResult.OK Then
            STR_RUTA = OFD.FileName
        End If
        If STR_RUTA = "" Then Exit Sub
        ' Read with System.Text.Encoding.Default, not an explicit UTF-8 encoding.
        Dim SR As StreamReader = New StreamReader(STR_RUTA, System.Text.Encoding.Default)
        ' Same ten-column query as the export, so the grid holds the current stock for the lookup
        ' below.
        STR_SQL = " SELECT A.ID, A.PRODUCTO AS ID_PRODUCTO, 0 AS ID_FRECUENTE, A.CODIGO, A.DESCRIPCION_CORTA AS CODIGO2, A.DESCRIPCION, A.GRUPO, A.MARCA, A.PVP, A.STOCK"
        STR_SQL += " FROM CS_REFERENCIAS A WHERE A.ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
            STR_SQL += " AND A.ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL += " AND A.ID_USUARIO = " & LID_LOGIN
        End If

        Try
            LLENAR_GRID(GRID_REFERENCIAS, STR_SQL, True, "", "")
        Catch ex As Exception
        End Try
        Dim LNG_REGISTROS As Long = GRID_REFERENCIAS.Rows.Count
        If LNG_REGISTROS = 0 Then
            SR.Dispose()
            LLENAR_GRID_REFERENCIAS()
            MsgBox("no hay referencias con stock para importar")
            Exit Sub
        End If

        STR_SQL = ""
        Dim INT_CONTADOR As Integer = 0
        ' Set before the loop because DoEvents below lets ticks and key presses run; with the flag
        ' set, they skip requerying the grid.
        BLN_IMPORTANDO = True
        Do While Not SR.EndOfStream
            Dim STR_DATOS As String = SR.ReadLine()
            Dim STR_LINEA As String() = STR_DATOS.Split(New Char() {";"c})
            ' Short lines, such as blank ones, are skipped. The export's trailing semicolon gives
            ' eleven fields, which passes.
            If STR_LINEA.Length < 10 Then Continue Do
            ' Field 0 is the reference ID and field 9 the new stock, both read through LNG_FILTRO.
            Dim LNG_ID_PRODUCTO As Long = LNG_FILTRO(STR_LINEA(0).ToString)
            Dim LNG_STOCK As Long = LNG_FILTRO(STR_LINEA(9).ToString)
            ' AHORA BUSCO EL PRODUCTO EN LA GRID
            Dim LNG_STOCK_ANTERIOR As Long = 0
            ' An ID not found in the grid is skipped.
            Dim BLN_ENCONTRADO As Boolean = False
            ' Scans the whole grid for each file line. If an ID appeared twice, the last match
            ' would win.
            For Each Row As System.Windows.Forms.DataGridViewRow In GRID_REFERENCIAS.Rows
                If Row.Cells(0).Value = LNG_ID_PRODUCTO Then
                    LNG_STOCK_ANTERIOR = LNG_FILTRO(CType(Row.Cells(9).Value, String))
                    BLN_ENCONTRADO = True
                End If
            Next
            If BLN_ENCONTRADO = False Then Continue Do
            ' Only a change is recorded, as a difference. Grid stock 5 with file stock 8 inserts
            ' CANTIDAD 3, file stock 2 inserts -3, and equal values insert nothing.
            If LNG_STOCK_ANTERIOR <> LNG_STOCK Then
                STR_SQL += "INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO)"
                STR_SQL += " VALUES (" & LID_LOGIN & ","
                STR_SQL += SQL_FORMATO(Today().ToShortDateString, 1, 2) & ","
                STR_SQL += LNG_ID_PRODUCTO & ","
                STR_SQL += SQL_FORMATO((LNG_STOCK - LNG_STOCK_ANTERIOR).ToString, 7, 2) & ","
                STR_SQL += SQL_FORMATO("REGULARIZACION DE STOCK", 6, 2) & ",0);"
                INT_CONTADOR += 1
                ' Inserts are sent in batches of 30 statements. A failing batch only shows a
                ' message, and the loop goes on to the next one.
                If INT_CONTADOR = 30 Then
                    If SQL_QUERY(STR_SQL, "", "") = False Then
                        MsgBox("error actualizando stock de referencias")
                    End If
                    STR_SQL = ""
                    INT_CONTADOR = 0
                End If
            End If
            ' Keeps the form responsive while a long file is processed.
            Application.DoEvents()
        Loop
        ' Cleared before the final batch, so ticks and keys may requery again from here on.
        BLN_IMPORTANDO = False
        ' This sends the last partial batch. If it fails, the import stops here with a message and
        ' does not restore the normal grid view.
        If STR_SQL <> "" Then
            If SQL_QUERY(STR_SQL, "", "") = False Then
                SR.Dispose()
                MsgBox("ERROR EN LA IMPORTACION DEL STOCK")
                Exit Sub
            End If
        End If
        SR.Dispose()
        SR = Nothing

        ' Restores the normal view, with no search text, after the import query replaced the grid.
        LLENAR_GRID_REFERENCIAS()
        MsgBox("PROCESO DE IMPORTACION FINALIZADO CORRECTAMENTE")
    End Sub


End Class
