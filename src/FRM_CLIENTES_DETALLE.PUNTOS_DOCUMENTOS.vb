Imports System
Imports System.IO
Imports System.Net.Mail
Imports System.Threading
Imports System.Diagnostics

Partial Public Class FRM_CLIENTES_DETALLE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps BLN_PUNTOS_CLIENTE in step with the check box. The redeem, delete and formatting
    ''' handlers below test this flag before doing anything.
    ''' </summary>
    Private Sub CHK_ACTIVAR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_ACTIVAR.CheckedChanged
        BLN_PUNTOS_CLIENTE = CHK_ACTIVAR.Checked
        ACTIVAR_PUNTOS(BLN_PUNTOS_CLIENTE)

        ' An unsaved client (LID_LOCAL 0) has no points rows to load.
        If LID_LOCAL > 0 Then CARGAR_GRID_PUNTOS(LID_LOCAL)

        If CHK_ACTIVAR.Checked Then
            DTP_FECHA_PUNTOS.Value = Today
        Else
            ' When points are off, the points date is set to 1 January 1900, and GUARDAR writes
            ' that value to FECHA_PUNTOS.
            DTP_FECHA_PUNTOS.Value = CDate("01/01/1900")
        End If
    End Sub
    ''' <summary>
    ''' Undoes a redemption line. It reads the line's date and points, flags the line deleted, then
    ''' releases consumed points from earning lines inside the validity window, newest first.
    ''' </summary>
    Private Sub ELIMINAR_CANJEO(ByVal LID As Long)
        Dim STR_SENTENCIA As String = ""
        If Not BLN_PUNTOS Or Not BLN_PUNTOS_CLIENTE Then Exit Sub

        ' Both reads filter on ELIMINADO = 0, so they must run before the UPDATE below flags the
        ' row deleted.
        Dim DTM_FECHA_CANJEO As Date = STR_SCALAR("SELECT FECHA FROM TBL_CLIENTES_PUNTOS WHERE ELIMINADO = 0 AND ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        ' The window runs LNG_VALIDEZ days back from the redemption date, not from today, so it
        ' covers the same period that was valid when the points were redeemed. For example, with
        ' LNG_VALIDEZ 365, lines dated from 365 days before the redemption onwards qualify.
        Dim DTM_FECHA_VALIDA As Date = DateAdd(DateInterval.Day, LNG_VALIDEZ * -1, DTM_FECHA_CANJEO)
        ' Redemption lines store negative points, as CMD_CANJEAR inserts them, so multiplying by
        ' -1 gives the positive amount to release.
        Dim LNG_PUNTOS_CANJEADOS As Long = LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES_PUNTOS WHERE ELIMINADO = 0 AND ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "") * -1

        STR_SENTENCIA = " UPDATE TBL_CLIENTES_PUNTOS SET ELIMINADO = 1 WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        If Not SQL_QUERY(STR_SENTENCIA, "", "") Then
            MsgBox("ERROR ELIMINANDO LA LINEA DE CANJEO")
            Exit Sub
        End If

        STR_SENTENCIA = "SELECT * FROM CS_CLIENTES_PUNTOS WHERE ID_CLIENTE = " & LID_LOCAL & " AND CANJEO = 0 AND ID_USUARIO = " & LID_LOGIN
        STR_SENTENCIA = STR_SENTENCIA & " And FECHA >= " & SQL_FORMATO(DTM_FECHA_VALIDA.ToShortDateString, 1, 2)
        STR_SENTENCIA = STR_SENTENCIA & " ORDER BY ID DESC"

        Try
            Dim wsSQL As New SoldaVioWs.Services
            wsSQL.Url = STR_SERVIDOR & "/Services.asmx"
            Dim dtb_Tabla As DataTable
            dtb_Tabla = wsSQL.DB_DATATABLE(STR_SENTENCIA, STR_TOKEN, STR_BD)
            Dim dta_Tabla As DataTableReader = dtb_Tabla.CreateDataReader
            While dta_Tabla.Read()
                Dim LNG_LINEA_ACTUAL As Long = LNG_FILTRO(dta_Tabla("ID").ToString.Trim)
                Dim LNG_PUNTOS_LINEA_ACTUAL As Long = LNG_FILTRO(dta_Tabla("PUNTOS").ToString.Trim)
                Dim LNG_GASTO_ACTUAL As Long = LNG_FILTRO(dta_Tabla("GASTO").ToString.Trim)

                ' A line whose GASTO fits within the remaining amount is fully released. Example:
                ' releasing 30 over lines with GASTO 20 then 15 resets the first line and leaves
                ' 10. The second line's PUNTOS_USADOS becomes 15 - 10 = 5, and the next line finds
                ' 0 remaining, so the loop ends.
                If LNG_PUNTOS_CANJEADOS >= LNG_GASTO_ACTUAL Then
                    STR_SENTENCIA = "UPDATE TBL_CLIENTES_PUNTOS Set USADOS = 0, PUNTOS_USADOS = 0 WHERE ID = " & LNG_LINEA_ACTUAL & " AND ID_USUARIO = " & LID_LOGIN
                    LNG_PUNTOS_CANJEADOS = LNG_PUNTOS_CANJEADOS - LNG_GASTO_ACTUAL
                Else
                    If LNG_PUNTOS_CANJEADOS > 0 Then
                        STR_SENTENCIA = "UPDATE TBL_CLIENTES_PUNTOS Set PUNTOS_USADOS = " & LNG_GASTO_ACTUAL - LNG_PUNTOS_CANJEADOS
                        STR_SENTENCIA = STR_SENTENCIA & " WHERE ID = " & LNG_LINEA_ACTUAL & " AND ID_USUARIO = " & LID_LOGIN
                        LNG_PUNTOS_CANJEADOS = 0
                    Else
                        Exit While
                    End If

                End If

                ' A failed update stops the loop, and the Finally block still reloads the grid.
                If Not SQL_QUERY(STR_SENTENCIA, "", "") Then
                    MsgBox("Error ACTUALIZANDO LAS LINEAS DE PUNTOS")
                    Exit Sub
                End If
            End While
            dta_Tabla.Close()
            wsSQL.Dispose()
            wsSQL = Nothing
        Catch ex As Exception
            MsgBox("Error ACTUALIZANDO LAS LINEAS DE PUNTOS: " & ex.Message)
        Finally
            CARGAR_GRID_PUNTOS(LID_LOCAL)
        End Try

    End Sub
    ''' <summary>
    ''' Redeems points. It checks the amount against the points still valid today, inserts a
    ''' redemption line with negative points, then marks earning lines as used, oldest first.
    ''' </summary>
    Private Sub CMD_CANJEAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CANJEAR.Click
        Dim STR_SENTENCIA As String = ""

        If Not BLN_PUNTOS Or Not BLN_PUNTOS_CLIENTE Then Exit Sub

        Dim LNG_PUNTOS_CANJEAR As Long = 0

        If TXT_PUNTOS.Text = "" Then
            MsgBox("DEBE INTRODUCIR EL NUMERO DE PUNTOS A DESCONTAR ANTES DE CONTINUAR")
            TXT_PUNTOS.Focus()
            Exit Sub
        End If

        ' LNG_FILTRO turns the text into a number, and a result of 0 is rejected just below.
        LNG_PUNTOS_CANJEAR = LNG_FILTRO(TXT_PUNTOS.Text)

        If LNG_PUNTOS_CANJEAR = 0 Then
            MsgBox("DEBE INTRODUCIR UN VALOR EN LOS PUNTOS A CANJEAR")
            TXT_PUNTOS.Text = ""
            TXT_PUNTOS.Focus()
            Exit Sub
        End If

        ' The available points are the sum of TOTAL over earning lines (CANJEO = 0) dated within
        ' LNG_VALIDEZ days before today.
        Dim DBL_PUNTOS_ACTUALES As Double = LNG_SCALAR("Select SUM(TOTAL) FROM CS_CLIENTES_PUNTOS WHERE CANJEO = 0 And ID_CLIENTE = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " And FECHA >= " & SQL_FORMATO(DateAdd(DateInterval.Day, LNG_VALIDEZ * -1, Today).ToShortDateString, 1, 2), "", "")

        If DBL_PUNTOS_ACTUALES = 0 Then
            MsgBox("NO DISPONE DE PUNTOS PARA CANJEAR")
            TXT_PUNTOS.Text = ""
            TXT_PUNTOS.Focus()
            Exit Sub
        End If

        If LNG_PUNTOS_CANJEAR > DBL_PUNTOS_ACTUALES Then
            MsgBox("NO PUEDE CANJEAR MAS PUNTOS DE LOS QUE TIENE EL CLIENTE ACTUALMENTE")
            TXT_PUNTOS.Text = ""
            TXT_PUNTOS.Focus()
            Exit Sub
        End If

        ' The redemption line is written with CANJEO = 1, the negated amount in PUNTOS and the
        ' date from DTP_FECHA_CANJEAR. ID_FACTURA receives LID_LOCAL.
        STR_SENTENCIA = "INSERT INTO TBL_CLIENTES_PUNTOS (ID_USUARIO, ID_FACTURA, FECHA, PUNTOS, PUNTOS_USADOS, USADOS, CANJEO, ELIMINADO) VALUES ("
        STR_SENTENCIA = STR_SENTENCIA & LID_LOGIN & "," & LID_LOCAL & "," & SQL_FORMATO(DTP_FECHA_CANJEAR.Value.ToShortDateString, 1, 2) & ","
        STR_SENTENCIA = STR_SENTENCIA & LNG_PUNTOS_CANJEAR * -1 & ",0,0,1,0)"

        ' If the insert fails, no earning line is touched.
        If Not SQL_QUERY(STR_SENTENCIA, "", "") Then
            MsgBox("Error AÑADIENDO LINEA DE CANJEO")
            Exit Sub
        End If

        Dim DTM_FECHA_VALIDA As Date = DateAdd(DateInterval.Day, LNG_VALIDEZ * -1, Today)

        ' Only lines with points left (TOTAL > 0) are consumed, in ascending ID order.
        STR_SENTENCIA = "Select * FROM CS_CLIENTES_PUNTOS WHERE ID_CLIENTE = " & LID_LOCAL & " And CANJEO = 0 And TOTAL > 0 AND ID_USUARIO = " & LID_LOGIN
        STR_SENTENCIA = STR_SENTENCIA & " And FECHA >= " & SQL_FORMATO(DTM_FECHA_VALIDA.ToShortDateString, 1, 2)
        STR_SENTENCIA = STR_SENTENCIA & " ORDER BY ID ASC"


        Try
            Dim wsSQL As New SoldaVioWs.Services
            wsSQL.Url = STR_SERVIDOR & "/Services.asmx"
            Dim dtb_Tabla As DataTable
            dtb_Tabla = wsSQL.DB_DATATABLE(STR_SENTENCIA, STR_TOKEN, STR_BD)
            Dim dta_Tabla As DataTableReader = dtb_Tabla.CreateDataReader
            While dta_Tabla.Read()
                Dim LNG_LINEA_ACTUAL As Long = LNG_FILTRO(dta_Tabla("ID").ToString.Trim)
                Dim LNG_PUNTOS_LINEA_ACTUAL As Long = LNG_FILTRO(dta_Tabla("PUNTOS").ToString.Trim)
                Dim LNG_TOTAL_LINEA_ACTUAL As Long = LNG_FILTRO(dta_Tabla("TOTAL").ToString.Trim)

                ' A line is used up when the remaining amount covers its TOTAL, and PUNTOS_USADOS
                ' becomes its full PUNTOS. With 25 to redeem and a line of PUNTOS 50 and TOTAL 20,
                ' the line is set to 50 and 5 points remain.
                If LNG_PUNTOS_CANJEAR >= LNG_TOTAL_LINEA_ACTUAL Then
                    STR_SENTENCIA = " UPDATE TBL_CLIENTES_PUNTOS Set USADOS = -1, PUNTOS_USADOS = " & LNG_PUNTOS_LINEA_ACTUAL
                    STR_SENTENCIA = STR_SENTENCIA & " WHERE ID = " & LNG_LINEA_ACTUAL & " AND ID_USUARIO = " & LID_LOGIN
                    LNG_PUNTOS_CANJEAR = LNG_PUNTOS_CANJEAR - LNG_TOTAL_LINEA_ACTUAL
                Else
                    If LNG_PUNTOS_CANJEAR > 0 Then
                        ' Partial use adds the remaining amount to what the line had already used.
                        ' With PUNTOS 50, TOTAL 20 and 5 left to redeem, PUNTOS_USADOS becomes 50
                        ' - 20 + 5 = 35.
                        STR_SENTENCIA = " UPDATE TBL_CLIENTES_PUNTOS Set USADOS = -1, PUNTOS_USADOS = " & LNG_PUNTOS_LINEA_ACTUAL - LNG_TOTAL_LINEA_ACTUAL + LNG_PUNTOS_CANJEAR
                        STR_SENTENCIA = STR_SENTENCIA & " WHERE ID = " & LNG_LINEA_ACTUAL & " AND ID_USUARIO = " & LID_LOGIN
                        LNG_PUNTOS_CANJEAR = 0
                    Else
                        Exit While
                    End If
                End If

                If Not SQL_QUERY(STR_SENTENCIA, "", "") Then
                    MsgBox("Error ACTUALIZANDO LAS LINEAS DE PUNTOS")
                    Exit Sub
                End If
            End While
            dta_Tabla.Close()
            wsSQL.Dispose()
            wsSQL = Nothing
        Catch ex As Exception
            MsgBox("Error ACTUALIZANDO LAS LINEAS DE PUNTOS: " & ex.Message)
        Finally
            ' The grid is reloaded and the entry box cleared on every path through the Try,
            ' including the Exit Sub after a failed update.
            CARGAR_GRID_PUNTOS(LID_LOCAL)
            TXT_PUNTOS.Text = ""
            TXT_PUNTOS.Focus()
        End Try

    End Sub
    Private Sub TXT_PUNTOS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_PUNTOS.KeyPress
        ' Only digits and backspace (Chr(8)) reach the box. Any other key is replaced by Chr(0),
        ' which the text box ignores.
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Chr(8) Then e.KeyChar = Chr(0)
    End Sub
    ''' <summary>
    ''' Acts only on clicks in column 0 of a data row. In this grid, column 1 holds the line ID,
    ''' column 3 its points and column 5 whether the line is a redemption.
    ''' </summary>
    Private Sub GRID_PUNTOS_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_PUNTOS.CellClick
        Dim STR_SENTENCIA As String = ""
        If Not BLN_PUNTOS Or Not BLN_PUNTOS_CLIENTE Then Exit Sub

        If e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex <> 0 Then Exit Sub

        Dim LNG_ID_PUNTOS_ACTUAL As Long = LNG_FILTRO(GRID_PUNTOS.Item(1, e.RowIndex).Value)
        Dim LNG_PUNTOS_ACTUAL As Long = LNG_FILTRO(GRID_PUNTOS.Item(3, e.RowIndex).Value)
        Dim BLN_ES_CANJEO As Boolean = GRID_PUNTOS.Item(5, e.RowIndex).Value


        ' Rows with no ID are ignored.
        If LNG_ID_PUNTOS_ACTUAL > 0 Then
            If BLN_ES_CANJEO Then
                If MsgBox("¿ESTA SEGURO QUE QUIERE ELIMINAR LA LINEA DE CANJEO?", vbYesNo) = MsgBoxResult.Yes Then
                    ' Redemptions go through ELIMINAR_CANJEO, so the points they consumed are
                    ' given back to the earning lines.
                    ELIMINAR_CANJEO(LNG_ID_PUNTOS_ACTUAL)
                End If
            Else
                ' An earning line is deleted only when its points do not exceed LID_PUNTOS.
                ' Otherwise the message is shown and nothing changes.
                If LNG_PUNTOS_ACTUAL > LID_PUNTOS Then
                    MsgBox("LAS LINEAS DE CANJEO NO PUEDEN SUMAR MAS QUE LA LINEA DE PUNTOS QUE QUIERE ELIMINAR")
                    Exit Sub
                End If
                If MsgBox("¿ESTA SEGURO QUE QUIERE ELIMINAR LA LINEA DE PUNTOS?", vbYesNo) = MsgBoxResult.Yes Then
                    ' The earning line is only flagged deleted, and no other line is adjusted.
                    STR_SENTENCIA = "UPDATE TBL_CLIENTES_PUNTOS SET ELIMINADO = 1 WHERE ID = " & LNG_ID_PUNTOS_ACTUAL & " AND ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(STR_SENTENCIA, "", "") Then
                        CARGAR_GRID_PUNTOS(LID_LOCAL)
                    Else
                        MsgBox("Error ELIMINANDO LA LINEA DE CANJEO")
                    End If
                Else
                End If
            End If
        Else
        End If

    End Sub
    ''' <summary>
    ''' With points enabled, cells under a blank header turn light green on redemption rows. With
    ''' points disabled, every cell is greyed.
    ''' </summary>
    Private Sub GRID_PUNTOS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_PUNTOS.CellFormatting
        If BLN_PUNTOS_CLIENTE Then
            If GRID_PUNTOS.Columns(e.ColumnIndex).HeaderText = "" And GRID_PUNTOS.Item(5, e.RowIndex).Value = True Then e.CellStyle.BackColor = Color.FromArgb(192, 255, 192)
        Else
            e.CellStyle.BackColor = Color.LightGray
        End If
    End Sub
    Private Sub CMD_PERSONALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PERSONALIZAR.Click
        FRM_CONFIGURACION.ShowDialog()
    End Sub

    ''' <summary>
    ''' The dialog opens at the current documents folder. On OK, the chosen folder replaces
    ''' TXT_BUSCAR and the grid is reloaded from it.
    ''' </summary>
    Private Sub CMD_BUSCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_BUSCAR.Click
        Dim FILE_OPEN As New FolderBrowserDialog
        FILE_OPEN.ShowNewFolderButton = False
        FILE_OPEN.SelectedPath = TXT_BUSCAR.Text
        FILE_OPEN.Description = "Seleccione la carpeta para los documentos de cliente"
        If FILE_OPEN.ShowDialog = Windows.Forms.DialogResult.OK Then
            TXT_BUSCAR.Text = FILE_OPEN.SelectedPath
            CARGAR_DOCUMENTOS()
        End If
    End Sub
    ''' <summary>
    ''' Syncs GRID_DOCUMENTOS with the files in the folder named in TXT_BUSCAR. It adds rows for new
    ''' files, then removes rows whose file has gone. Rows are matched by file name in column 1
    ''' only, while column 2 keeps the full path.
    ''' </summary>
    Private Sub CARGAR_DOCUMENTOS()
        ' The static flag blocks re-entry. DoEvents inside the loops lets the 500 ms timer tick
        ' call this method again while a pass is still running.
        Static BLN_CARGANDO As Boolean = False
        If BLN_CARGANDO Then Exit Sub
        If Not My.Computer.FileSystem.DirectoryExists(TXT_BUSCAR.Text) Then Exit Sub
        GRID_DOCUMENTOS.DefaultCellStyle.ForeColor = Color.Black
        BLN_CARGANDO = True
        Try
            Dim filePaths() As String = Directory.GetFiles(TXT_BUSCAR.Text)

            For Each FileName As String In filePaths
                Dim BaseFileName As String = Path.GetFileName(FileName)
                Dim BLN_EXISTE As Boolean = False
                For INT_CONT As Integer = 0 To GRID_DOCUMENTOS.Rows.Count - 1
                    Dim BaseContenido As String = GRID_DOCUMENTOS.Rows(INT_CONT).Cells(1).Value
                    If BaseContenido = BaseFileName Then BLN_EXISTE = True
                    Windows.Forms.Application.DoEvents()
                Next
                If Not BLN_EXISTE Then GRID_DOCUMENTOS.Rows.Add(System.Drawing.Icon.ExtractAssociatedIcon(FileName), BaseFileName, FileName)
                Windows.Forms.Application.DoEvents()
            Next

            ' The loop runs backwards so that RemoveAt does not shift rows that have not been
            ' checked yet.
            For INT_CONT As Integer = GRID_DOCUMENTOS.Rows.Count - 1 To 0 Step -1
                Dim BaseContenido As String = GRID_DOCUMENTOS.Rows(INT_CONT).Cells(1).Value
                Dim BLN_CORRECTO As Boolean = False
                For Each FileName As String In filePaths
                    Dim BaseFileName As String = Path.GetFileName(FileName)
                    If BaseContenido = BaseFileName Then BLN_CORRECTO = True
                    Windows.Forms.Application.DoEvents()
                Next
                If Not BLN_CORRECTO Then
                    GRID_DOCUMENTOS.Rows.RemoveAt(INT_CONT)
                End If
                Windows.Forms.Application.DoEvents()
            Next
        Catch ex As Exception

        Finally
            ' Clearing the flag in Finally lets later ticks run after an error, which is otherwise
            ' ignored.
            BLN_CARGANDO = False
        End Try

    End Sub

    Private Sub GRID_DOCUMENTOS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_DOCUMENTOS.DoubleClick
        Try
            If GRID_DOCUMENTOS.Rows.Count < 1 Then Exit Sub
            ' Column 2 holds the full path, and Process.Start opens the file with the program
            ' associated with its type.
            Dim STR_RUTA_DOCUMENTO As String = GRID_DOCUMENTOS.CurrentRow.Cells(2).Value
            If File.Exists(STR_RUTA_DOCUMENTO) Then
                System.Diagnostics.Process.Start(STR_RUTA_DOCUMENTO)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TimerEventHandler(ByVal obj As Object, ByVal ergs As EventArgs)
        CARGAR_DOCUMENTOS()
    End Sub
    ''' <summary>
    ''' Runs a 500 ms timer that keeps the documents grid in sync while the documents tab is
    ''' selected and the folder exists, and stops it otherwise.
    ''' </summary>
    Private Sub TAB_FICHAS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_FICHAS.SelectedIndexChanged
        ' The static timer is created once per form instance and is disposed with the form through
        ' the Disposed handler.
        Static MAIN_TIMER As System.Windows.Forms.Timer = Nothing
        If MAIN_TIMER Is Nothing Then
            MAIN_TIMER = New System.Windows.Forms.Timer
            AddHandler MAIN_TIMER.Tick, AddressOf TimerEventHandler
            Dim TMR_FORM As System.Windows.Forms.Timer = MAIN_TIMER
            AddHandler Me.Disposed, Sub(s As Object, a As EventArgs) TMR_FORM.Dispose()
        End If
        If TAB_FICHAS.SelectedTab Is TP_DOCUMENTOS And My.Computer.FileSystem.DirectoryExists(TXT_BUSCAR.Text) Then
            MAIN_TIMER.Interval = 500
            MAIN_TIMER.Enabled = True
        Else
            MAIN_TIMER.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Saves the client, then opens its documents folder in the shell. When TXT_BUSCAR does not
    ''' name an existing folder, it first creates one under the configured base folder.
    ''' </summary>
    Private Sub CMD_ABRIR_CARPETA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ABRIR_CARPETA.Click
        Dim STR_DIRECTORIO_DOCUMENTOS As String = GetSetting("ZALVORIO", "GENERAL", "DOCUMENTOS", "")

        If Not VALIDAR_CONTROLES() Then Exit Sub
        If Not GUARDAR() Then Exit Sub

        If Directory.Exists(TXT_BUSCAR.Text) Then
            System.Diagnostics.Process.Start(TXT_BUSCAR.Text)
        Else
            ' Without a base folder in the saved settings, nothing is created.
            If STR_DIRECTORIO_DOCUMENTOS = "" Then
                MsgBox("debe especificar la ruta de la carpeta documentos desde el botón Ruta documentos")
                Exit Sub
            End If
            ' The folder name is the trimmed code, a hyphen, then the trimmed name and surnames,
            ' so code 00042 gives a folder like <base>\00042-NAME SURNAMES.
            Dim STR_DIRECTORIO_CLIENTE As String = STR_DIRECTORIO_DOCUMENTOS & "\" & TXT_CODIGO.Text.Trim & "-" & TXT_NOMBRE.Text.Trim & " " & TXT_APELLIDOS.Text.Trim
            If Not Directory.Exists(STR_DIRECTORIO_CLIENTE) Then
                ' Only a newly created folder gets copies of the files in the COMUN folder,
                ' replacing any file of the same name. An existing client folder is left as it is.
                Directory.CreateDirectory(STR_DIRECTORIO_CLIENTE)
                Dim STR_DIRECTORIO_COMUN As String = STR_DIRECTORIO_DOCUMENTOS & "\COMUN"

                If Directory.Exists(STR_DIRECTORIO_COMUN) Then
                    Dim filePaths() As String = Directory.GetFiles(STR_DIRECTORIO_COMUN)
                    For Each FileName As String In filePaths
                        Dim BaseFileName As String = Path.GetFileName(FileName)
                        If IO.File.Exists(STR_DIRECTORIO_CLIENTE & "\" & BaseFileName) Then
                            IO.File.Delete(STR_DIRECTORIO_CLIENTE & "\" & BaseFileName)
                        End If
                        IO.File.Copy(FileName, STR_DIRECTORIO_CLIENTE & "\" & BaseFileName)
                        Windows.Forms.Application.DoEvents()
                    Next
                End If
            End If
            ' The new path is held only in the text box until the next GUARDAR stores it in
            ' DOCUMENTOS. Calling the tab handler starts the sync timer if the documents tab is
            ' already selected.
            TXT_BUSCAR.Text = STR_DIRECTORIO_CLIENTE
            System.Diagnostics.Process.Start(TXT_BUSCAR.Text)
            TAB_FICHAS_SelectedIndexChanged(sender, e)
        End If
    End Sub

End Class
