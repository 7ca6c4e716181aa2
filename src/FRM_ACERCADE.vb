''' <summary>
''' A license and contact window that can also export the user's data to one file. On load it shows
''' the user id with a serial, the license expiry date from a scalar query, and support contact
''' details read from the registry, with built-in defaults. The export button picks a folder,
''' deletes any old file, starts a worker thread and shows the progress dialog modally. The worker
''' calls EXPORTAR_CSV once per table, and each call appends that table's block to the same file; at
''' the end the worker reports completion and closes the dialog. While isProcessRunning is true, a
''' new export is refused.
''' </summary>
Public Class FRM_ACERCADE

    Private Sub FRM_ACERCADE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The id shown joins LID_LOGIN and the OBTENER_SERIAL result with a hyphen.
        LBL_LOGIN.Text = "Su id de usuario es el: " & LID_LOGIN & "-" & OBTENER_SERIAL()

        ' The export button is usable only when BLN_SEG returns True for the ADMIN entry.
        CMD_COMPRAR.Enabled = BLN_SEG(INT_BLNSEG.ADMIN)

        'COMPROBAMOS LA FECHA DE CADUCIDAD
        Dim FECHA_CADUCIDAD As String
        Dim SQL_COM As String = "SELECT FECHA_CADUCIDAD FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        ' If the query fails or its value cannot convert to a Date, the exception is ignored and
        ' LBL_CADUCA keeps its designer text.
        Try
            FECHA_CADUCIDAD = STR_SCALAR(SQL_COM)
            LBL_CADUCA.Text = "La licencia de uso caduca el: " & CType(FECHA_CADUCIDAD, Date).ToShortDateString
        Catch ex As Exception

        End Try

        Dim DR_TELEFONO As String
        Dim DR_EMAIL As String

        ' These defaults stay in effect unless the registry holds a non-empty value.
        DR_TELEFONO = "600.000.000"
        DR_EMAIL = "soporte@empresa.example"

        ' GetSetting returns an empty string for a missing key, so the key is read once to test
        ' and read again to assign.
        If GetSetting(appname:="ZALVORIO", _
                             section:="GENERAL", _
                             Key:="DR_TELEFONO") <> "" Then
            DR_TELEFONO = GetSetting(appname:="ZALVORIO", _
                             section:="GENERAL", _
                             Key:="DR_TELEFONO")
        End If

        If GetSetting(appname:="ZALVORIO", _
                             section:="GENERAL", _
                             Key:="DR_EMAIL") <> "" Then
            DR_EMAIL = GetSetting(appname:="ZALVORIO", _
                             section:="GENERAL", _
                             Key:="DR_EMAIL")
        End If

        TextBox3.Text = "Puede ponerse en contacto con el departamento comercial llamando al (+34) " & DR_TELEFONO
        TextBox5.Text = DR_EMAIL

    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the form closes the window.
        Me.Dispose()
    End Sub

    Private Sub TextBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.Click
        Try
            Dim Myprocess As New Process
            ' The shell opens the mailto: URI with the default mail client; any failure to launch
            ' is ignored.
            Myprocess.StartInfo.FileName = "mailto:" & TextBox5.Text.Trim
            Myprocess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            Myprocess.Start()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Set by the click handler before the worker starts and read by the worker for every table.
    ''' </summary>
    Dim STR_RUTA As String = ""
    ''' <summary>
    ''' One dialog instance serves every export, because Close on a form shown with ShowDialog hides
    ''' it rather than disposing it.
    ''' </summary>
    Dim progressDlg As New FRM_ACERCADE_EXPORTAR
    ''' <summary>
    ''' The worker sets this at its start and clears it at its end.
    ''' </summary>
    Dim isProcessRunning As Boolean = False

    Private Sub CMD_COMPRAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_COMPRAR.Click
        If isProcessRunning Then
            System.Windows.Forms.MessageBox.Show("Esta tarea ya se esta ejecutando...", "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Cleared first so that a cancelled folder dialog leaves it empty and the handler
            ' exits.
            STR_RUTA = ""
            Dim LOGO_DESCARGA As New FolderBrowserDialog
            LOGO_DESCARGA.ShowNewFolderButton = True
            LOGO_DESCARGA.Description = "Seleccione la carpeta para crear el archivo de exportación"
            If LOGO_DESCARGA.ShowDialog = Windows.Forms.DialogResult.OK Then
                STR_RUTA = LOGO_DESCARGA.SelectedPath & "\Datos_mirotix_red.csv"
            End If

            If STR_RUTA = "" Then Exit Sub

            ' The old file is deleted because EXPORTAR_CSV opens it in append mode; otherwise a
            ' new export would land after the previous content.
            If System.IO.File.Exists(STR_RUTA) Then
                System.IO.File.Delete(STR_RUTA)
            End If

            Try
                ' The thread starts before ShowDialog, since ShowDialog blocks the UI thread until
                ' the worker closes the dialog.
                Dim Thread1 As New System.Threading.Thread(AddressOf EXPORTAR_TABLAS)
                Thread1.Start()

                progressDlg.ShowDialog()

            Catch ex As Exception

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Runs on the worker thread and exports 21 tables in a fixed order, which is also the order of
    ''' their blocks in the file. i is passed before it is incremented, so the first table reports
    ''' 0, the last reports 20, and the final message reports 21.
    ''' </summary>
    Private Sub EXPORTAR_TABLAS()
        Dim i As Integer = 0
        isProcessRunning = True

        EXPORTAR_CSV("TBL_CLIENTES", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_PROVEEDORES", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_REFERENCIAS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_REFERENCIAS_INVENTARIO", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_DIETARIO", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_PRESUPUESTOS_CABECERAS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_PRESUPUESTOS_LINEAS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_PRESUPUESTOS_TOTALES", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_FACTURAS_CABECERAS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_FACTURAS_LINEAS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_FACTURAS_TOTALES", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_COBROS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_DEUDAS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_DEUDAS_LINEAS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_GASTOS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_PEDIDOS_CABECERAS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_PEDIDOS_LINEAS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_VENCIMIENTOS_CABECERAS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_VENCIMIENTOS_LINEAS", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_VENCIMIENTOS_TOTALES", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        EXPORTAR_CSV("TBL_VENCIMIENTOS_VTO", STR_RUTA, i)
        i += 1
        System.Threading.Thread.Sleep(10)

        ' Here i is 21; the one-second pause leaves the final message visible before the dialog
        ' closes.
        progressDlg.UpdateProgress(i, "Sincronizacion Finalizada")
        System.Threading.Thread.Sleep(1000)

        ' Closing the dialog ends ShowDialog, so the click handler returns.
        progressDlg.Close()

        isProcessRunning = False

    End Sub
    ''' <summary>
    ''' Fetches up to 1000 of the user's rows through the web service and builds the column list and
    ''' all data lines in memory. Only then does it append a title line, a header line and the data
    ''' to the file. A table with no columns, or one whose fetch fails, adds nothing to the file.
    ''' </summary>
    Private Sub EXPORTAR_CSV(ByVal TABLE As String, ByVal STR_RUTA As String, ByVal i As Integer)

        'EXPORTAREMOS LOS DATOS DE LA TABLA QUE TODO EL MUNDO TIENE
        Dim SQL_COM As String = ""
        Dim COLUMNAS_I As String = ""
        Dim DATOS As String = ""
        ' Append mode lets every call add its block after the previous tables.
        Dim fileWriter As New System.IO.StreamWriter(STR_RUTA, True, System.Text.Encoding.Default)

        ' This runs on the worker thread, so the cursor change is sent to the UI thread with
        ' Invoke.
        Me.Invoke(New MethodInvoker(Sub() Me.Cursor = Cursors.WaitCursor))
        Try
            ' ORDER BY ID DESC with TOP 1000 keeps the newest 1000 rows by ID.
            SQL_COM = " SELECT TOP 1000 * FROM " & TABLE & " WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY ID DESC "

            Dim SERVICIO As SoldaVioWs.Services
            SERVICIO = New ZALVORIO.SoldaVioWs.Services
            SERVICIO.Url = STR_SERVIDOR & "/Services.asmx"
            Dim RESULTADO_DS As System.Data.DataTable
            RESULTADO_DS = SERVICIO.DB_DATATABLE(SQL_COM, STR_TOKEN, STR_BD)
            Dim RESULTADO_DR As System.Data.DataTableReader
            RESULTADO_DR = RESULTADO_DS.CreateDataReader
            Dim schemaTableBOOK As System.Data.DataTable
            ' The schema table has one row per result column, and its "ColumnName" field holds
            ' that column's name.
            schemaTableBOOK = RESULTADO_DR.GetSchemaTable
            Dim rowBOOK As DataRow
            Dim columnBOOK As DataColumn
            ' Example: result columns ID, ID_OLD, NOMBRE give COLUMNAS_I = "ID;NOMBRE;", because
            ' ID_OLD is left out.
            For Each rowBOOK In schemaTableBOOK.Rows
                For Each columnBOOK In schemaTableBOOK.Columns
                    If columnBOOK.ColumnName = "ColumnName" Then
                        If rowBOOK(columnBOOK).ToString <> "ID_OLD" Then
                            COLUMNAS_I = COLUMNAS_I & rowBOOK(columnBOOK).ToString & ";"
                        End If
                    End If
                Next
            Next
            ' With no columns the file is closed and the method returns, so this table gets no
            ' progress update.
            If COLUMNAS_I = "" Then
                fileWriter.Close()
                Exit Sub
            End If
            'LE QUITAMOS EL ULTIMO PUNTO Y COMA
            Dim ARR_COLUMNAS As String() = COLUMNAS_I.Substring(0, COLUMNAS_I.Length - 1).Split(";")

            'leemos los datos de la tabla
            While RESULTADO_DR.Read
                System.Windows.Forms.Application.DoEvents()
                'leemso los datos
                For Each COLUMNA As String In ARR_COLUMNAS
                    ' Values are trimmed, and semicolons inside them become periods so they cannot
                    ' split a field; for example "A;B " becomes "A.B;".
                    DATOS = DATOS & Replace(RESULTADO_DR.Item(COLUMNA).ToString.Trim, ";", ".") & ";"
                Next
                ' Each data line keeps a trailing ';', while the header line written later has it
                ' removed.
                DATOS = DATOS & vbCrLf
            End While

            RESULTADO_DR.Close()
            SERVICIO.Dispose()
            SERVICIO = Nothing

        Catch ex As Exception
            ' On failure the table is skipped after a message; Finally still restores the cursor
            ' before the return.
            MsgBox("NO SE HA PODIDO EXPORTAR AL FICHERO LA TABLA: " & TABLE)
            fileWriter.Close()
            Exit Sub
        Finally
            Me.Invoke(New MethodInvoker(Sub() Me.Cursor = Cursors.Default))
        End Try

        ' Progress is reported only after a table's data has been fetched successfully.
        progressDlg.UpdateProgress(i, "Exportando tabla: " & TABLE)

        'APUNTAMOS LAS CABECERAS DE LA TABLA
        fileWriter.WriteLine("****** TABLA: " & TABLE & " ******" & vbCrLf)
        'APUNTAMOS LOS CASILLEROS DEL CSV
        fileWriter.WriteLine(COLUMNAS_I.Substring(0, COLUMNAS_I.Length - 1))
        'APUNTAMOS LOS VALORES DEL CSV
        fileWriter.WriteLine(DATOS)

        ' Closing releases the file so that the next table's call can open it again for appending.
        fileWriter.Flush()
        fileWriter.Close()

    End Sub

End Class
