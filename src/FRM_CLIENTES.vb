''' <summary>
''' Shows the logged-in user's non-deleted customers in a grid and lets them search, edit, add,
''' restore deleted customers, renumber customer codes and export contact data. Permission flags
''' read through BLN_SEG in Load decide which buttons and menu items work, and the DATOSCLIENTES
''' flag also decides whether LLENAR_GRID_CLIENTES masks phone, mobile and email. Every action that
''' changes data ends by calling LLENAR_GRID_CLIENTES again, usually with the current search text.
''' Typing in the search box refills the grid through a one-second timer rather than on every
''' keystroke, and that timer is stopped and released when the form is disposed.
''' </summary>
Public Class FRM_CLIENTES
    Dim LID_LOCAL As Long
    Private tmrTimeNew As New System.Windows.Forms.Timer()

    Private Sub FRM_CLIENTES_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Stopping before Dispose keeps a pending search tick from firing against a form that is
        ' being torn down.
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub

    Private Sub FRM_CLIENTES_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The border is removed on every resize, so the form stays borderless even if something
        ' sets a style after creation.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the form also raises Disposed, which is where the search timer is released.
        Me.Dispose()
    End Sub

    Private Sub FRM_CLIENTES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call ASIGNAR_COLOR_FORM(Me)


        'CONTROL DE SEGURIDAD
        If Not BLN_SEG(INT_BLNSEG.CLIENTES) Then
            ' Without the CLIENTES permission the form is disposed before the grid is filled or
            ' the timer handler is attached.
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' A read-only user cannot create customers, restore deleted ones or open the birthdays
        ' window, but can still search and open records.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            'MODIFICAR CLIENTES 
            Me.CMD_NUEVO.Enabled = False
            ToolStripButton1.Enabled = False
            CMD_CUMPLEAÑOS.Enabled = False
        End If

        ' When this flag is set, the same flag makes LLENAR_GRID_CLIENTES replace phone, mobile
        ' and email with asterisks, so the listings and exports that show personal data are
        ' disabled too.
        If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) Then
            'CONSULTAR INFORMACION PERSONAL DE LOS CLIENTES
            ExportarClientesACSVGoogleContactsToolStripMenuItem1.Enabled = False
            ExportarEmailsCSVToolStripMenuItem.Enabled = False
            ListadoDeClientesToolStripMenuItem.Enabled = False
            ListadoPorCPToolStripMenuItem.Enabled = False
            ListadoVentasEntre2FechasToolStripMenuItem.Enabled = False
        End If

        'SECCION PUNTOS
        ProgramaDePuntosToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.PUNTOS)

        'SECCION VENTA CRUZADA
        VentaCruzadaToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.VENTACRUZADA)

        ' The first fill has no search text, so it shows only the newest 100 customers.
        Call LLENAR_GRID_CLIENTES()
        Me.TXT_BUSCAR.Focus()

        ' The Tick handler is attached here only once, but the timer does not run until the search
        ' text changes.
        tmrTimeNew.Interval = 1000
        AddHandler tmrTimeNew.Tick, AddressOf tmrTimeNew_Tick

    End Sub

    ''' <summary>
    ''' Builds the grid query from the search text and the permission flags and hands it to
    ''' LLENAR_GRID. Example: searching O'Neil becomes O''Neil, so the quote stays inside the SQL
    ''' literal.
    ''' </summary>
    Public Sub LLENAR_GRID_CLIENTES(Optional ByVal STR_BUSQUEDA As String = "")

        Dim BLN_OCULTAR_DATOS As Boolean = True

        ' Accents are removed from the typed text before it is placed in the query.
        STR_BUSQUEDA = RemoveDiacritics(STR_BUSQUEDA)
        STR_BUSQUEDA = Replace(STR_BUSQUEDA, "'", "''")

        Dim STR_SQL As String = "SELECT "

        ' With no search text only the 100 rows with the highest ID are returned, because of the
        ' ORDER BY ID DESC added further down.
        If STR_BUSQUEDA = "" Then
            'SI SE HA ACCEDIDO AL APARTADO MOSTRAR SOLO LOS ULTIMOS 100 QUE SE HAN AÑADIDO
            STR_SQL = STR_SQL & " TOP 100 "
        End If

        ' If DATOSCLIENTES is False the real contact columns are selected; if it is True, which
        ' equals BLN_OCULTAR_DATOS, the same column names are filled with asterisks so the grid
        ' layout does not change.
        Select Case BLN_SEG(INT_BLNSEG.DATOSCLIENTES)
            Case False
                STR_SQL = STR_SQL & " ID, CODIGO, DNI, NOM AS NOMBRE, FECHA_NACIMIENTO AS FECHA_NAC, TELEFONO, MOVIL, EMAIL "
            Case BLN_OCULTAR_DATOS
                STR_SQL = STR_SQL & " ID, CODIGO, DNI, NOM AS NOMBRE, FECHA_NACIMIENTO AS FECHA_NAC, '*******' AS TELEFONO, '*******' AS MOVIL, '*******' AS EMAIL "
        End Select


        ' Only rows that are not deleted and belong to LID_LOGIN are listed.
        STR_SQL = STR_SQL & " FROM CS_CLIENTES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN

        If STR_BUSQUEDA <> "" Then
            ' Name and address match anywhere in the text, while phone and mobile match only from
            ' the start. Example: 600 finds a mobile 600123456 but not one ending in 600.
            STR_SQL = STR_SQL & " AND (NOM LIKE '%" & STR_BUSQUEDA & "%' OR "
            STR_SQL = STR_SQL & " TELEFONO LIKE '" & STR_BUSQUEDA & "%' OR "
            STR_SQL = STR_SQL & " MOVIL LIKE '" & STR_BUSQUEDA & "%' OR "
            STR_SQL = STR_SQL & " DOMICILIO LIKE '%" & STR_BUSQUEDA & "%') "
        End If


        STR_SQL = STR_SQL & " ORDER BY ID DESC "

        Call LLENAR_GRID(Me.GRID_CLIENTES, STR_SQL, True, "", "")

    End Sub

    ''' <summary>
    ''' Opens the double-clicked customer for editing, then refreshes the grid and tries to put the
    ''' scroll position and selected row back where they were.
    ''' </summary>
    Private Sub GRID_CLIENTES_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_CLIENTES.DoubleClick
        Try

            'SI ES UN LISTADO VACIO SALIR DEL PROCEDIMIENTO
            If Me.GRID_CLIENTES.Rows.Count < 1 Then Exit Sub

            ' The row index and first visible row are saved before the refresh, because refilling
            ' the grid resets both.
            Dim LNG_RECORD As Long = Me.GRID_CLIENTES.CurrentRow.Index
            Dim INT_FIRST As Integer = Me.GRID_CLIENTES.FirstDisplayedScrollingRowIndex

            'CARGAR FICHA CLIENTE PARA SU EDICION
            FRM_CLIENTES_DETALLE.Ficha(1, GRID_CLIENTES.CurrentRow.Cells("ID").Value)

            Call LLENAR_GRID_CLIENTES(TXT_BUSCAR.Text)
            Me.TXT_BUSCAR.Focus()

            Me.GRID_CLIENTES.Rows(0).Selected = False
            Me.GRID_CLIENTES.FirstDisplayedScrollingRowIndex = INT_FIRST

            ' If the refreshed list is shorter than before, this index may not exist; any
            ' exception in this handler is ignored without a message.
            Me.GRID_CLIENTES.Rows(LNG_RECORD).Selected = True

        Catch ex As Exception

        End Try
    End Sub

    Private Sub tmrTimeNew_Tick(sender As System.Object, e As System.EventArgs)
        ' The timer is stopped first so each burst of typing causes only one refill.
        tmrTimeNew.Stop()
        LLENAR_GRID_CLIENTES(TXT_BUSCAR.Text)
    End Sub

    ''' <summary>
    ''' Each change restarts the one-second countdown. Example: typing ana quickly runs one search
    ''' about one second after the last letter.
    ''' </summary>
    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        tmrTimeNew.Stop()
        tmrTimeNew.Start()
    End Sub

    Private Sub GRID_CLIENTES_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GRID_CLIENTES.KeyDown

        Dim STR_SQL As String = ""

        Select Case e.KeyCode

            ' F9 on the grid renumbers the CODIGO of every non-deleted customer of this user, in
            ' ascending ID order, after a confirmation.
            Case Keys.F9

                If MsgBox("¿ESTA SEGURO QUE DESEA REENUMERAR LOS CLIENTES?", vbYesNo, "REENUMERAR CLIENTES") = vbNo Then Exit Sub

                STR_SQL = " SELECT ID FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " ORDER BY ID"

                Try
                    Dim WS As New SoldaVioWs.Services
                    'asignamos el servidor al webservice
                    WS.Url = STR_SERVIDOR & "/Services.asmx"
                    ' The ID list is loaded in full through the web service before any update
                    ' runs, so the updates do not change the rows being read.
                    Dim DT As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                    Dim DR As DataTableReader = DT.CreateDataReader

                    Dim LNG_RECORD As Long = 1
                    Dim LNGID As Long

                    While DR.Read = True

                        LNGID = LNG_FILTRO(DR("ID").ToString)

                        STR_SQL = " UPDATE TBL_CLIENTES SET CODIGO = "
                        ' The counter is padded to five digits. Example: IDs 4, 9 and 15 get codes
                        ' 00001, 00002 and 00003; counts above 99999 keep all their digits.
                        STR_SQL &= SQL_FORMATO(LNG_RECORD.ToString.PadLeft(5, "0"c), 6, 2)
                        STR_SQL &= " WHERE ID = " & LNGID & " AND ID_USUARIO = " & LID_LOGIN


                        ' The loop stops at the first failed update, and codes already written
                        ' stay changed.
                        If Not SQL_QUERY(STR_SQL, "", "") Then
                            MsgBox("ERROR REENUMERANDO LOS CLIENTES")
                            Exit Sub
                        End If

                        LNG_RECORD += 1

                    End While

                    DR.Close()
                    WS.Dispose()
                    WS = Nothing

                Catch ex As Exception
                    MsgBox("ERROR REENUMERANDO LOS CLIENTES")
                    Exit Sub
                End Try

                ' The refill uses no search text, so the grid goes back to the newest 100
                ' customers.
                Call LLENAR_GRID_CLIENTES()

        End Select

    End Sub

    ''' <summary>
    ''' Restores a deleted customer: asks for part of the name, lists matching deleted customers of
    ''' this user, and clears ELIMINADO on the one chosen.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        'VUELVE A ACTIVAR UN CLIENTE QUE HA SIDO BORRADO

        Dim STR_CLIENTE As String = ""
        Dim STR_PEDIR_CLIENTE As String = InputBox("INTRODUZCA EL NOMBRE O APELLIDOS DEL CLIENTE A RECUPERAR")
        ' Quotes are doubled so the name stays inside the LIKE literal. An empty answer gives LIKE
        ' '%%', which matches every deleted customer.
        STR_PEDIR_CLIENTE = Replace(STR_PEDIR_CLIENTE, "'", "''")

        STR_CLIENTE = "SELECT COUNT(*) FROM CS_CLIENTES WHERE ELIMINADO = 1 AND ID_USUARIO = " & LID_LOGIN & " AND NOM LIKE '%" & STR_PEDIR_CLIENTE & "%'"

        ' The count is checked first so the selection window only opens when there is at least one
        ' match.
        Dim L_CANTIDAD As Long = LNG_SCALAR(STR_CLIENTE, "", "")

        If L_CANTIDAD > 0 Then

            STR_CLIENTE = "SELECT ID, CODIGO, NOM AS NOMBRE, DNI, FECHA_NACIMIENTO AS FNAC, TELEFONO, MOVIL "
            STR_CLIENTE = STR_CLIENTE & " FROM CS_CLIENTES WHERE ELIMINADO = 1 AND ID_USUARIO = " & LID_LOGIN & " AND NOM LIKE '%" & STR_PEDIR_CLIENTE & "%'"

            FRM_SELECCION.FICHA(STR_CLIENTE, "Clientes eliminados")

            ' An ID of 0 or less, such as when nothing is chosen, leaves the customer deleted.
            Dim LID_CLIENTES As Long = LNG_FILTRO(FRM_SELECCION.ID_BUSCADO)

            If LID_CLIENTES > 0 Then
                STR_CLIENTE = "UPDATE TBL_CLIENTES SET ELIMINADO = 0 WHERE ID = " & LID_CLIENTES & " AND ID_USUARIO = " & LID_LOGIN

                If SQL_QUERY(STR_CLIENTE, "", "") Then
                    Call LLENAR_GRID_CLIENTES(TXT_BUSCAR.Text)
                    Me.TXT_BUSCAR.Focus()
                Else
                    MsgBox("ERROR RECUPERANDO EL CLIENTE")
                End If

            End If

        End If

    End Sub

    Private Sub ListadoPorCPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoPorCPToolStripMenuItem.Click

        IMPRIMIR_LISTADO_FECHAS("CLIENTES_CP")

    End Sub

    Private Sub ListadoVentasEntre2FechasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoVentasEntre2FechasToolStripMenuItem.Click

        IMPRIMIR_LISTADO_FECHAS("CLIENTES_VENTAS")

    End Sub

    Private Sub ListadoDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeClientesToolStripMenuItem.Click

        FRM_REPORTS.Ficha("LISTADO CLIENTES.RPT", "")

    End Sub

    ''' <summary>
    ''' Writes the emails of the selected grid rows to a text file, one address per line followed by
    ''' a semicolon.
    ''' </summary>
    Private Sub ExportarEmailsCSVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarEmailsCSVToolStripMenuItem.Click

        Dim STR_SQL As String = ""
        Dim STR_DEST As String = ""

        Dim lSaveFile As New SaveFileDialog

        If GRID_CLIENTES.Rows.Count = 0 Then
            MsgBox("SELECCIONE LOS CLIENTES QUE DESEE EXPORTAR")
            Exit Sub
        End If

        Dim STR_FILTRO As String = ""
        Dim LNG_COUNT As Long = Me.GRID_CLIENTES.SelectedRows.Count
        Dim ROWS As DataGridViewSelectedRowCollection = GRID_CLIENTES.SelectedRows

        If LNG_COUNT > 0 Then
            For Each row As DataGridViewRow In ROWS
                ' The first cell of each selected row is taken as the customer ID, since every
                ' grid query selects ID first. Example: rows 12 and 7 give 12,7, after the
                ' trailing comma is removed.
                STR_FILTRO = STR_FILTRO & LNG_FILTRO(row.Cells(0).Value) & ","
            Next
        End If

        If STR_FILTRO.Length > 0 Then STR_FILTRO = Strings.Left(STR_FILTRO, STR_FILTRO.Length - 1)

        STR_SQL = "SELECT COUNT(*) FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND LEN(EMAIL) > 0 AND ID IN (" & STR_FILTRO & ")"

        ' A count of zero stops the export before the save dialog opens, so no empty file is
        ' created.
        If LNG_SCALAR(STR_SQL, "", "") = 0 Then
            MsgBox("NO HAY EMAIL INFORMADO EN LOS CLIENTES SELECCIONADOS")
            Exit Sub
        End If

        'creamos el filtro del SaveFileDialog
        lSaveFile.Filter = "Archivo de texto (*.txt)|*.txt"
        If lSaveFile.ShowDialog() = DialogResult.OK Then
            'obtenemos la ruta que se ha seleccionado
            STR_DEST = lSaveFile.FileName
        End If

        ' Cancelling the dialog leaves STR_DEST empty and nothing is written.
        If STR_DEST = "" Then Exit Sub

        Dim LFICHERO As New System.IO.FileInfo(STR_DEST)

        ' CreateText creates the file, or overwrites an existing one, before the query runs, so a
        ' failed query still leaves a file on disk.
        Dim STREMAILS As System.IO.StreamWriter = System.IO.File.CreateText(STR_DEST)

        STR_SQL = "SELECT * FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND LEN(EMAIL) > 0 "
        If STR_FILTRO.Length > 0 Then STR_SQL = STR_SQL & " AND ID IN (" & STR_FILTRO & ")"

        Try
            Dim WS As New SoldaVioWs.Services
            'asignamos el servidor al webservice
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT_CLIENTES As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DR_CLIENTES As DataTableReader = DT_CLIENTES.CreateDataReader

            While DR_CLIENTES.Read

                STREMAILS.WriteLine(DR_CLIENTES("EMAIL").ToString & ";")

            End While

            DR_CLIENTES.Close()

            WS.Dispose()
            WS = Nothing

        Catch ex As Exception
            MsgBox("ERROR EN LA EXPORTACION")
            STREMAILS.Close()
            Exit Sub
        End Try

        STREMAILS.Flush()
        STREMAILS.Close()

        MsgBox("EXPORTACION FINALIZADA CORRECTAMENTE")

    End Sub

    ''' <summary>
    ''' Exports all customers of this user from CS_CLIENTES_GMAIL as a contacts CSV whose header row
    ''' fixes the column order each record must follow.
    ''' </summary>
    Private Sub ExportarClientesACSVGoogleContactsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarClientesACSVGoogleContactsToolStripMenuItem1.Click

        Dim STR_DEST As String = ""
        'DIALOGO PARA SELECCIONAR UNA RUTA DONDE PONER EL DOCUMENTO
        Dim lSaveFile As New SaveFileDialog

        'creamos el filtro del SaveFileDialog
        lSaveFile.Filter = "Archivo de texto (*.csv)|*.csv"

        'si hacen click en guardar en el saveFileDialog
        If lSaveFile.ShowDialog() = DialogResult.OK Then
            'obtenemos la ruta que se ha seleccionado y se guarda
            STR_DEST = lSaveFile.FileName
        End If

        If STR_DEST = "" Then Exit Sub

        Dim LFICHERO As New System.IO.FileInfo(STR_DEST)

        Dim STREMAILS As System.IO.StreamWriter = System.IO.File.CreateText(STR_DEST)

        Dim STR_SQL As String = ""
        Dim STR_TEXT As String = ""

        Me.Cursor = Cursors.WaitCursor

        ' Unlike the email export, this ignores the grid selection and search and always exports
        ' every row of the view for LID_LOGIN.
        STR_SQL = "SELECT * FROM CS_CLIENTES_GMAIL WHERE ID_USUARIO = " & LID_LOGIN

        STR_TEXT = "Name,Given Name,Additional Name,Family Name,Yomi Name,Given Name Yomi,Additional Name Yomi,Family Name Yomi,Name Prefix,Name Suffix," & _
        "Initials,Nickname,Short Name,Maiden Name,Birthday,Gender,Location,Billing Information,Directory Server,Mileage,Occupation,Hobby,Sensitivity," & _
        "Priority,Subject,Notes,Group Membership,E-mail 1 - Type,E-mail 1 - Value,Phone 1 - Type,Phone 1 - Value,Phone 2 - Type,Phone 2 - Value," & _
        "Address 1 - Type,Address 1 - Formatted,Address 1 - Street,Address 1 - City,Address 1 - PO Box,Address 1 - Region,Address 1 - Postal Code," & _
        "Address 1 - Country,Address 1 - Extended Address" & vbCrLf

        Try

            Dim WS As New SoldaVioWs.Services
            'asignamos el servidor al webservice
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT_CLIENTES As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DR_CLIENTES As DataTableReader = DT_CLIENTES.CreateDataReader

            While DR_CLIENTES.Read

                ' DoEvents keeps the window repainting while a large list is built in memory.
                Application.DoEvents()
                ' Commas inside values are replaced with periods so they cannot shift the CSV
                ' columns. The name fills both Name and Given Name, and the empty fields leave the
                ' unused header columns blank.
                STR_TEXT = STR_TEXT & Replace(DR_CLIENTES("NOM").ToString.Trim, ",", ".") & ","
                STR_TEXT = STR_TEXT & Replace(DR_CLIENTES("NOM").ToString.Trim, ",", ".") & ",,,,,,,,,,,,,,,,,,,,,,,,," & _
                "* My Contacts,* Home,"
                STR_TEXT = STR_TEXT & Replace(DR_CLIENTES("EMAIL").ToString.Trim, ",", ".") & ",Mobile,"
                STR_TEXT = STR_TEXT & Replace(DR_CLIENTES("MOVIL").ToString.Trim, ",", ".") & ",Work,"
                STR_TEXT = STR_TEXT & Replace(DR_CLIENTES("TELEFONO").ToString.Trim, ",", ".") & ",Home,"
                ' Only the formatted address is wrapped in double quotes; the other fields are
                ' written bare.
                STR_TEXT = STR_TEXT & """" & Replace(DR_CLIENTES("DIRECCION").ToString.Trim, ",", ".") & ""","
                STR_TEXT = STR_TEXT & Replace(DR_CLIENTES("DOMICILIO").ToString.Trim, ",", ".") & ","
                STR_TEXT = STR_TEXT & Replace(DR_CLIENTES("POBLACION").ToString.Trim, ",", ".") & ",,"
                STR_TEXT = STR_TEXT & Replace(DR_CLIENTES("PROVINCIA").ToString.Trim, ",", ".") & ","
                STR_TEXT = STR_TEXT & Replace(DR_CLIENTES("CODIGO_POSTAL").ToString.Trim, ",", ".") & ",," & vbCrLf

            End While

            DR_CLIENTES.Close()
            WS.Dispose()
            WS = Nothing

        Catch ex As Exception
            MsgBox("NO SE HA PODIDO EXPORTAR EL FICHERO")
            STREMAILS.Close()
            Exit Sub
        Finally
            ' The wait cursor is reset on success and on failure.
            Me.Cursor = Cursors.Default
        End Try

        ' The whole text is written in one call, only after every row has been read without error.
        STREMAILS.WriteLine(STR_TEXT)
        STREMAILS.Flush()
        STREMAILS.Close()

        MsgBox("SE HA CREADO EL FICHERO DE EXPORTACION EN " & STR_DEST)

    End Sub

    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click

        'VENTANA EN LA QUE SE INTRODUCEN LOS CLIENTES
        FRM_CLIENTES_DETALLE.Ficha(2, 0)

        ' The refill keeps the current search text, so a new customer only appears if it matches
        ' that search or is among the newest 100.
        Call LLENAR_GRID_CLIENTES(TXT_BUSCAR.Text)
        Me.TXT_BUSCAR.Focus()

    End Sub

    Private Sub CMD_CUMPLEAÑOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CUMPLEAÑOS.Click
        FRM_CLIENTES_CUMPLEAÑOS.ShowDialog()
    End Sub

    Private Sub ProgramaDePuntosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgramaDePuntosToolStripMenuItem.Click
        FRM_MARKETING_PUNTOS.ShowDialog()
    End Sub

    Private Sub VentaCruzadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VentaCruzadaToolStripMenuItem.Click
        FRM_VENTACRUZADA.ShowDialog()
    End Sub

    Private Sub CMD_VIDEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VIDEO.Click

        Dim prrMovimiento As Process
        Try
            prrMovimiento = New Process()

            ' The address is passed as the file name, so starting the process hands it to the
            ' shell to open in the default browser; any failure is ignored.
            prrMovimiento.StartInfo.FileName = "https://youtu.be/AgcNyp3SGik"

            prrMovimiento.StartInfo.WindowStyle = ProcessWindowStyle.Normal

            prrMovimiento.Start()

        Catch ex As System.Exception

        End Try

    End Sub

End Class
