Imports System.IO
Imports System.IO.Compression
Imports ZALVORIO.SoldaVioWs
Module MOD_ACCESO_DATOS

    ''' <summary>
    ''' Runs a statement through the remote web service and returns the service's Boolean result. An
    ''' empty BD or SERVIDOR means "use the module-wide STR_BD or STR_SERVIDOR", so passing ""
    ''' explicitly, as DESHACER_FACTURA does, is the same as omitting them. STR_TOKEN and LID_LOGIN
    ''' travel with every call. Any exception, such as an unreachable server or a bad URL, becomes
    ''' False, so callers cannot tell a failed call from a False answer.
    ''' </summary>
    Public Function SQL_QUERY(ByVal STR_QUERY As String, Optional ByVal BD As String = "", Optional ByVal SERVIDOR As String = "") As Boolean

        Dim WS As Services
        WS = New Services

        If BD = "" Then
            BD = STR_BD
        End If

        If SERVIDOR = "" Then
            SERVIDOR = STR_SERVIDOR
        End If

        Try
            ' The endpoint is rebuilt on each call as the server base followed by
            ' "/Services.asmx". A new proxy is made per call, so no connection state carries over
            ' between calls.
            WS.Url = SERVIDOR & "/Services.asmx"
            Return WS.SQL_QUERY(STR_QUERY, STR_TOKEN, BD, LID_LOGIN)
        Catch ex As Exception
            Return False
        Finally
            ' Finally disposes the proxy whether the call returned or threw.
            WS.Dispose()
            WS = Nothing
        End Try
    End Function

    ' Takes out a sale document that failed half-way through its save: its lines, totals and header.
    Public Sub DESHACER_FACTURA(ByVal LID_FACTURA As Int64)
        ' Lines and totals are removed first and the header last. Every delete is also limited to
        ' ID_USUARIO = LID_LOGIN, so only the logged-in user's rows can go. SQL_QUERY's results
        ' are ignored, so a failed delete does not stop the next one.
        SQL_QUERY("DELETE FROM TBL_FACTURAS_LINEAS WHERE ID_FACTURA = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        SQL_QUERY("DELETE FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        SQL_QUERY("DELETE FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID_FACTURA & " AND ID_USUARIO = " & LID_LOGIN, "", "")
    End Sub

    ''' <summary>
    ''' Returns what the service's LNG_SCALAR gives for the query, or 0 on any exception. A failure
    ''' therefore looks like a real zero to callers such as OBTENER_ID. Unlike SQL_QUERY, LID_LOGIN
    ''' is not sent.
    ''' </summary>
    Public Function LNG_SCALAR(ByVal STR As String, Optional ByVal BD As String = "", Optional ByVal SERVIDOR As String = "") As Long

        Dim WS As Services
        WS = New Services

        If BD = "" Then
            BD = STR_BD
        End If

        If SERVIDOR = "" Then
            SERVIDOR = STR_SERVIDOR
        End If


        Try
            WS.Url = SERVIDOR & "/Services.asmx"
            Return WS.LNG_SCALAR(STR, STR_TOKEN, BD)
        Catch ex As Exception
            Return 0
        Finally
            WS.Dispose()
            WS = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Has no BD or SERVIDOR override and always uses STR_SERVIDOR and STR_BD. Failure yields -1
    ''' rather than 0, so a genuine -1 from the query looks the same as an error.
    ''' </summary>
    Public Function DBL_SCALAR(ByVal STR As String) As Double

        Dim WS As Services
        WS = New Services

        Try
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            Return WS.DBL_SCALAR(STR, STR_TOKEN, STR_BD)
        Catch exc As Exception
            Return -1
        Finally
            WS.Dispose()
            WS = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns "" on any exception. SQL_ACTUALIZAR_BD compares this result with STR_VERSION, so a
    ''' failed lookup is treated as a version mismatch.
    ''' </summary>
    Public Function STR_SCALAR(ByVal STR As String, Optional ByVal BD As String = "", Optional ByVal SERVIDOR As String = "") As String

        Dim WS As Services
        WS = New Services

        If BD = "" Then
            BD = STR_BD
        End If

        If SERVIDOR = "" Then
            SERVIDOR = STR_SERVIDOR
        End If

        Try
            WS.Url = SERVIDOR & "/Services.asmx"
            Return WS.STR_SCALAR(STR, STR_TOKEN, BD)
        Catch exc As Exception
            Return ""
        Finally
            WS.Dispose()
            WS = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Fetches the query result from DB_DATASET as bytes, turns them into a DataSet with
    ''' DecompressData, and hands the first table to the DataTable overload. Returns that overload's
    ''' row count. Returns -1 if the fetch, decompression or table lookup throws, and the other
    ''' overload also returns -1 on its own errors.
    ''' </summary>
    Public Function LLENAR_GRID(ByRef GRID As DataGridView, ByVal STR_SQL As String, Optional ByVal BLN_ORDENABLE As Boolean = True, Optional ByVal BD As String = "", Optional ByVal SERVIDOR As String = "") As Long

        Dim WS As Services
        WS = New Services

        If BD = "" Then
            BD = STR_BD
        End If

        If SERVIDOR = "" Then
            SERVIDOR = STR_SERVIDOR
        End If

        Try
            WS.Url = SERVIDOR & "/Services.asmx"
            Dim B() As Byte
            B = WS.DB_DATASET(STR_SQL, STR_TOKEN, BD)
            Dim DS As DataSet
            DS = DecompressData(B)
            Dim DT As DataTable
            ' Only the first table is used, so further result sets from the query are ignored. A
            ' DataSet with no tables throws here, and the call returns -1.
            DT = DS.Tables(0)
            Return LLENAR_GRID(GRID, DT, BLN_ORDENABLE)
        Catch ex As Exception
            Return -1
        Finally
            WS.Dispose()
            WS = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Binds DT to the grid, then styles each grid column from its DataTable column's .NET type
    ''' name and the prefix of its upper-cased name. Returns DT.Rows.Count, or -1 on any exception;
    ''' in that case the grid stays bound with only part of the styling applied.
    ''' </summary>
    Public Function LLENAR_GRID(ByRef GRID As DataGridView, ByVal DT As DataTable, Optional ByVal BLN_ORDENABLE As Boolean = True) As Long

        Try
            ' Mono sizes the columns left while it removes the old ones, formatting cells whose
            ' row has lost a column a CellFormatting handler reads; unsized columns are not formatted.
            For Each COLUMNA As DataGridViewColumn In GRID.Columns : COLUMNA.AutoSizeMode = DataGridViewAutoSizeColumnMode.None : Next
            GRID.DataSource = Nothing
            GRID.DataSource = DT
            ' Grid-wide autosizing is off; the per-column AutoSizeMode values set below decide the
            ' widths.
            GRID.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            GRID.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            Dim DC As DataColumn
            Dim NOMBRE As String = ""
            Dim TIPO As String = ""
            ' TIPO is the upper-cased type name, e.g. Int64 gives "INT64" and Decimal gives
            ' "DECIMAL". The Select Case below branches on it.
            For Each DC In DT.Columns
                TIPO = DC.DataType.Name.ToUpper
                NOMBRE = DC.ColumnName.ToUpper

                If BLN_ORDENABLE = False Then
                    GRID.Columns(NOMBRE).SortMode = DataGridViewColumnSortMode.NotSortable
                End If

                GRID.Columns(NOMBRE).HeaderText = DC.Caption
                ' ColumnHeader sizing is the default here; the branches below may override it.
                GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

                Select Case TIPO
                    ' Only the first two letters are tested, so every integer column whose name
                    ' starts with "ID" is hidden, whatever follows.
                    Case "INT64", "INT32", "INT16", "INTEGER"
                        'VA LOS ENTEROS ALINEADOS A LA DERECHA
                        If Left(NOMBRE, 2) = "ID" Then
                            GRID.Columns(NOMBRE).Visible = False
                        Else
                            GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                            GRID.Columns(NOMBRE).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If

                    ' Branch order decides the format. ID columns are hidden, then DTO or
                    ' DESCUENTO columns get percent, money prefixes get "C2" and the rest get
                    ' "N2". DESCUENTO_TOTAL matches DESCUENTO before TOTAL, so it shows as a
                    ' percentage. The "P" format multiplies by 100, so a stored 0.15 shows as 15
                    ' %, while a stored 15 would show as 1,500 %.
                    Case "DOUBLE", "SINGLE", "FLOAT", "NUMERIC", "DECIMAL"
                        'VA LOS DOUBLE ALINEADOS A LA DERECHA
                        If Left(NOMBRE, 2) = "ID" Then
                            GRID.Columns(NOMBRE).Visible = False 'OCULTA LAS  COLUMNAS DE ID
                        ElseIf Left(NOMBRE, 3) = "DTO" Or Left(NOMBRE, 9) = "DESCUENTO" Then
                            GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                            GRID.Columns(NOMBRE).DefaultCellStyle.Format = "P"
                            GRID.Columns(NOMBRE).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        ElseIf Left(NOMBRE, 6) = "PRECIO" Or Left(NOMBRE, 7) = "IMPORTE" Or Left(NOMBRE, 5) = "BRUTO" Or Left(NOMBRE, 3) = "IVA" Or
                           Left(NOMBRE, 3) = "PVP" Or Left(NOMBRE, 3) = "PVC" Or Left(NOMBRE, 3) = "IVA" Or Left(NOMBRE, 4) = "BASE" Or
                           Left(NOMBRE, 5) = "TOTAL" Then
                            ' Currency columns are sized by their displayed cells rather than the
                            ' header, since their values can be wider than the caption.
                            GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                            GRID.Columns(NOMBRE).DefaultCellStyle.Format = "C2"
                            GRID.Columns(NOMBRE).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Else
                            GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                            GRID.Columns(NOMBRE).DefaultCellStyle.Format = "N2"
                            GRID.Columns(NOMBRE).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If

                    ' "d" is the current culture's short date pattern, so any time part is not
                    ' shown.
                    Case "DATETIME"
                        'VA LAS FECHAS ALINEADAS A LA DERECHA
                        GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        GRID.Columns(NOMBRE).DefaultCellStyle.Format = "d"
                        GRID.Columns(NOMBRE).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    ' Text columns are tested in order: ID hidden, then date and phone-like
                    ' prefixes, then code-like prefixes, then TALLA or COLOR, then NUMERO or
                    ' CANTIDAD, and everything else fills the width. For example, ORDEN matches
                    ' the "OR" prefix, so it is left-aligned and sized to its cells.
                    Case "STRING"
                        If Left(NOMBRE, 2) = "ID" Then
                            GRID.Columns(NOMBRE).Visible = False 'OCULTA LAS  COLUMNAS DE ID
                        ElseIf Left(NOMBRE, 5) = "FECHA" Or Left(NOMBRE, 4) = "HORA" Or Left(NOMBRE, 5) = "TELEF" Or Left(NOMBRE, 5) = "MOVIL" Then
                            GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                            ' A format string does nothing to a string value by itself.
                            ' FORMATO_FECHA_TEXTO applies it, and only to FECHA columns, so HORA,
                            ' TELEF and MOVIL text is shown unchanged.
                            GRID.Columns(NOMBRE).DefaultCellStyle.Format = "d" 'SE MUESTRAN SIN HORA
                            ' Removing before adding keeps exactly one subscription per grid, even
                            ' when several columns or repeated fills reach this branch.
                            ' RemoveHandler on a handler that is not attached does nothing.
                            RemoveHandler GRID.CellFormatting, AddressOf FORMATO_FECHA_TEXTO
                            AddHandler GRID.CellFormatting, AddressOf FORMATO_FECHA_TEXTO
                            GRID.Columns(NOMBRE).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            'VA LAS SERIES ALINEADAS A LA IZQUIERDA
                        ElseIf Left(NOMBRE, 3) = "COD" Or Left(NOMBRE, 4) = "TIPO" Or Left(NOMBRE, 2) = "OR" Or Left(NOMBRE, 5) = "SERIE" Or
                           Left(NOMBRE, 3) = "DNI" Or Left(NOMBRE, 3) = "NIF" Or Left(NOMBRE, 5) = "EMAIL" Or Left(NOMBRE, 5) = "FORMA" Or
                              Left(NOMBRE, 5) = "FPAGO" Or Left(NOMBRE, 4) = "PEND" Then
                            GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                            GRID.Columns(NOMBRE).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        ElseIf Left(NOMBRE, 5) = "TALLA" Or Left(NOMBRE, 5) = "COLOR" Then
                            'VA LAS TALLAS ALINEADAS A LA DERECHA
                            GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                            GRID.Columns(NOMBRE).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        ElseIf Left(NOMBRE, 6) = "NUMERO" Or Left(NOMBRE, 8) = "CANTIDAD" Then
                            'VA EL NUMERO DE FACTURA ALINEADAS A LA DERECHA
                            GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                            GRID.Columns(NOMBRE).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Else
                            'TODOS LOS DEMAS OCUPAN EL ANCHO RESTANTE ALINEADOS A LA IZQUIERDA
                            GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                            GRID.Columns(NOMBRE).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        End If

                    ' Boolean columns are centred, except those whose names start with ID, which
                    ' are hidden.
                    Case "BOOLEAN"
                        If Left(NOMBRE, 2) = "ID" Then
                            GRID.Columns(NOMBRE).Visible = False 'OCULTA LAS  COLUMNAS DE ID
                        Else
                            GRID.Columns(NOMBRE).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                            GRID.Columns(NOMBRE).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If

                    ' Any other type keeps the grid's default styling unless its name starts with
                    ' ID.
                    Case Else
                        If Left(NOMBRE, 2) = "ID" Then
                            GRID.Columns(NOMBRE).Visible = False 'OCULTA LAS  COLUMNAS DE ID
                        End If

                End Select
            Next

            Return DT.Rows.Count

        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Applies to string cells in columns whose name starts with FECHA and whose text parses as a
    ''' date in the current culture. It replaces the value with that date written in the cell
    ''' style's Format, "d" from LLENAR_GRID, so date-and-time text shows as date only.
    ''' FormattingApplied stops the grid from formatting the value again. Text that does not parse
    ''' is left untouched. The ColumnIndex check skips events that have no column.
    ''' </summary>
    Private Sub FORMATO_FECHA_TEXTO(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
        Dim GRID As DataGridView = DirectCast(sender, DataGridView)
        Dim F As Date
        If e.ColumnIndex >= 0 AndAlso TypeOf e.Value Is String AndAlso Left(GRID.Columns(e.ColumnIndex).Name.ToUpper, 5) = "FECHA" AndAlso Date.TryParse(CStr(e.Value), F) Then
            e.Value = F.ToString(e.CellStyle.Format)
            e.FormattingApplied = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same fetch path as LLENAR_GRID but always uses the module's server and database. On
    ''' failure it shows the exception message in a box instead of returning a code, and the combo
    ''' keeps whatever it had.
    ''' </summary>
    Public Sub LLENAR_COMBO(ByVal COMBO As ComboBox, ByVal STR_SQL As String, ByVal STR_CAMPO_VISIBLE As String, ByVal STR_CAMPO_VALOR As String)

        Dim WS As New Services

        Try
            WS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim B() As Byte
            B = WS.DB_DATASET(STR_SQL, STR_TOKEN, STR_BD)

            Dim DS As DataSet
            DS = DecompressData(B)

            Dim DT As DataTable
            DT = DS.Tables(0)

            COMBO.DataSource = Nothing
            COMBO.DataSource = DT
            COMBO.DisplayMember = STR_CAMPO_VISIBLE 'SE ESPECIFICA EL CAMPO QUE SE MOSTRARA
            COMBO.ValueMember = STR_CAMPO_VALOR  'SE ESPECIFICA UN CAMPO OCULTO QUE SERA EL VALOR

            ' Binding a DataSource selects the first item. Clearing Text and setting SelectedValue
            ' to -1 afterwards leaves the combo with no visible choice, as long as no row's value
            ' is -1.
            COMBO.Text = ""
            COMBO.SelectedValue = -1
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            WS.Dispose()
            WS = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns the next ID for a table. For "ID" it is the table's last identity value plus one.
    ''' For any other field it is the largest numeric value of that field among the current user's
    ''' rows plus one; ISNUMERIC skips non-numeric text, and ISNULL gives 0 when nothing matches.
    ''' Example: values "7", "12" and "A3" give 12, so 13 is returned. Because LNG_SCALAR returns 0
    ''' on failure, a failed query yields 1 here, not -1.
    ''' </summary>
    Public Function OBTENER_ID(ByVal STR_TABLA As String, ByVal STR_CAMPO As String) As Long
        Dim STR_QUERY As String = ""
        If STR_CAMPO.ToUpper = "ID" Then
            STR_QUERY = "SELECT IDENT_CURRENT('DBO." & STR_TABLA & "')"
        Else
            STR_QUERY = "SELECT ISNULL(MAX(CAST(" & STR_CAMPO.ToUpper & " AS NUMERIC)),0) AS ID_OBTENIDO FROM " & STR_TABLA.ToUpper
            STR_QUERY = STR_QUERY & " WHERE ID_USUARIO = " & LID_LOGIN & " AND ISNUMERIC(" & STR_CAMPO & ") = 1 "
        End If

        Try
            Dim Id As Long = LNG_SCALAR(STR_QUERY)
            If STR_CAMPO.ToUpper = "ID" Then
                ' IDENT_CURRENT on a table with no rows can still return the seed or a previously
                ' used value. With a seed of 1 that would give 2, so an empty table is forced to
                ' 1.
                If LNG_SCALAR("SELECT COUNT(*) FROM DBO." & STR_TABLA) = 0 Then
                    Return 1 'EN CASO DE QUE NO HAYA DATOS EN LA TABLA SE FUERZA EL ID A 1
                End If
            End If
            Return Id + 1
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Applies the SQL script embedded as a resource, but only when row 1 of TBL_VERSION holds a
    ''' version other than STR_VERSION. The script is read line by line, comment lines are dropped,
    ''' and lines are gathered into a batch that is sent through SQL_QUERY at each GO line. The
    ''' function always returns True, because batch failures are swallowed; text after the last GO
    ''' is never sent.
    ''' </summary>
    Public Function SQL_ACTUALIZAR_BD() As Boolean
        Dim SQL As String = ""
        Dim STR As String = ""
        Dim BLN_COMENTARIO As Boolean = False
        Dim LINEA_VALIDA As Boolean = True

        If STR_SCALAR("SELECT VERSION FROM TBL_VERSION WHERE ID = 1") = STR_VERSION Then
            Return True
        End If

        Dim A As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        ' The resource is decoded with the system default encoding.
        Using Stream As New System.IO.StreamReader(A.GetManifestResourceStream("ZALVORIO.QueriesSQL.sql"), System.Text.Encoding.Default)
        Do While Stream.EndOfStream = False
            LINEA_VALIDA = True
            ' The exact text is removed together with its trailing NULL keyword, on ordinary lines
            ' and inside comment blocks alike.
            STR = Stream.ReadLine.Replace("COLLATE MODERN_SPANISH_CI_AS NULL", "")

            ' A line containing "--" anywhere is dropped whole, including any code before the
            ' marker.
            If STR.Contains("--") Then
                LINEA_VALIDA = False
            End If


            If STR.Contains("/*") Then
                If STR.IndexOf("*/", STR.IndexOf("/*") + 2) >= 0 Then
                    LINEA_VALIDA = False
                Else
                    BLN_COMENTARIO = True
                End If
            End If
            Do While BLN_COMENTARIO = True
                STR = Stream.ReadLine.Replace("COLLATE MODERN_SPANISH_CI_AS NULL", "")
                If STR.Contains("*/") Then

                    LINEA_VALIDA = False
                    BLN_COMENTARIO = False
                End If
            Loop

            If LINEA_VALIDA Then
                ' Each kept line is added with a leading space and a CRLF, so the batch keeps its
                ' line breaks.
                SQL = SQL & " " & STR & Chr(13) & Chr(10)
            End If

            ' The match is case-sensitive, so only an upper-case GO ends a batch. The GO line
            ' itself was appended, so the batch ends in " GO" plus CRLF. Trim removes the CRLF,
            ' Substring cuts the final "GO", and Trim clears the rest. Example: " CREATE TABLE T
            ' (A INT)", CRLF, " GO", CRLF becomes "CREATE TABLE T (A INT)".
            If STR.Trim = "GO" Then
                Try
                    SQL = SQL.Trim
                    SQL_QUERY(SQL.Substring(0, SQL.Length - 2).Trim)
                Catch ex As Exception

                Finally
                    ' The batch is reset whether or not the send threw, so the next batch starts
                    ' empty.
                    SQL = ""
                End Try
            End If
        Loop
        End Using

        Return True
    End Function

    ''' <summary>
    ''' The service payload is GZip-compressed XML of a DataSet with its schema inline. ReadSchema
    ''' rebuilds typed columns, and LLENAR_GRID's type branches rely on those types. DTDs are
    ''' prohibited and no resolver is set, so the reader does not process DTDs or resolve external
    ''' references. Exceptions are rethrown to the caller.
    ''' </summary>
    Public Function DecompressData(ByVal data() As Byte) As DataSet

        Dim compressedStream As MemoryStream = Nothing
        Dim zipStream As GZipStream = Nothing
        Dim DT As DataSet
        DT = New DataSet

        Try
            compressedStream = New MemoryStream(data)
            zipStream = New GZipStream(compressedStream, CompressionMode.Decompress)
            Dim SETTINGS As New System.Xml.XmlReaderSettings
            SETTINGS.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            SETTINGS.XmlResolver = Nothing
            Using READER As System.Xml.XmlReader = System.Xml.XmlReader.Create(zipStream, SETTINGS)
                DT.ReadXml(READER, XmlReadMode.ReadSchema)
            End Using
            ' The streams are closed here only when reading succeeds; the Using block has already
            ' closed the XML reader.
            zipStream.Close()
            compressedStream.Close()

            Return DT
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' DT_CLIENTES is a module-level cache shared between calls. BLN_REFRESCAR reloads the current
    ''' user's clients ordered by NOM. Without a refresh the cache must already be loaded. AÑADIR
    ''' lists only rows with Eliminado = 0; MODIFICAR binds the whole cache, deleted clients
    ''' included. If the fetch fails, a message is shown and nothing is bound.
    ''' </summary>
    Public Sub LLENAR_COMBO_CLIENTES(ByVal COMBO As ComboBox, ByVal INT_ACCION As INT_ACCIONES, Optional ByVal BLN_REFRESCAR As Boolean = False)
        'SI SE QUIERE VOLVER A CARGAR LOS CLIENTES DESDE ACCESO A DATOS
        If BLN_REFRESCAR Then
            Dim STR_SQL As String
            STR_SQL = "SELECT * FROM CS_CLIENTES WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY NOM"

            Try
                Dim WS As New Services
                Try
                WS.Url = STR_SERVIDOR & "/Services.asmx"
                Dim B() As Byte
                B = WS.DB_DATASET(STR_SQL, STR_TOKEN, STR_BD)

                Dim DS As DataSet
                DS = DecompressData(B)
                DT_CLIENTES = DS.Tables(0)
                Finally
                    WS.Dispose()
                End Try

            Catch ex As Exception
                ' Err.Description holds the message of the exception just caught.
                MsgBox(Err.Description)
                Exit Sub
            End Try
        End If

        Dim DTF As DataTable

        Select Case INT_ACCION
            Case INT_ACCIONES.AÑADIR
                DTF = New DataTable
                Dim DRSCLIENTES() As DataRow
                ' Clone copies only the schema, and ImportRow copies each kept row. The combo
                ' therefore gets its own table, and later changes to DT_CLIENTES do not reach it.
                DRSCLIENTES = DT_CLIENTES.Select("Eliminado = 0")
                DTF = DT_CLIENTES.Clone

                For Each DR As DataRow In DRSCLIENTES
                    DTF.ImportRow(DR)
                Next

                COMBO.DataSource = DTF
                COMBO.DisplayMember = "NOM"
                COMBO.ValueMember = "ID"

            Case INT_ACCIONES.MODIFICAR
                COMBO.DataSource = DT_CLIENTES
                COMBO.DisplayMember = "NOM"
                COMBO.ValueMember = "ID"

        End Select

    End Sub

    ''' <summary>
    ''' Builds an autocomplete list of CODIGO values from references that are not deleted. The list
    ''' is group-wide when LID_GRUPO is positive and BLN_REFERENCIAS is set, otherwise it covers the
    ''' user's own references. Any failure is swallowed, and whatever was collected so far, possibly
    ''' nothing, is returned. The proxy is disposed only when the whole read succeeds.
    ''' </summary>
    Public Function RECARGAR_REFERENCIAS() As AutoCompleteStringCollection

        Dim CODIGOS As AutoCompleteStringCollection = New AutoCompleteStringCollection
        CODIGOS.Clear()

        Try
            Dim STR_SQL As String = "SELECT * FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "

            ' And evaluates both operands; neither has side effects, so this acts like AndAlso.
            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
            End If

            Dim WS As Services
            WS = New Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim B() As Byte
            B = WS.DB_DATASET(STR_SQL, STR_TOKEN, STR_BD)
            Dim DS As DataSet
            DS = DecompressData(B)

            Dim DT As DataTable
            DT = DS.Tables(0)

            Dim OBJQUERY As DataTableReader
            OBJQUERY = DT.CreateDataReader

            Do While OBJQUERY.Read
                CODIGOS.Add(OBJQUERY("CODIGO").ToString)
            Loop

            OBJQUERY.Close()

            WS.Dispose()
            WS = Nothing

        Catch ex As Exception

        End Try

        Return CODIGOS

    End Function

    ''' <summary>
    ''' Loads the main references (PRINCIPAL = 1), not deleted, with the same group-or-user filter
    ''' as RECARGAR_REFERENCIAS. NOMBRE falls back to CODIGO when DESCRIPCION_CORTA is empty, or
    ''' NULL, since a NULL makes the comparison unknown. Returns Nothing on any failure, because DTT
    ''' is never assigned.
    ''' </summary>
    Public Function DTT_REFERENCIAS_CARGA() As DataTable

        Dim STR_SQL As String = ""
        Dim DTT As DataTable = Nothing

        STR_SQL = "SELECT ID, CODIGO, MARCA, CASE WHEN DESCRIPCION_CORTA <> '' THEN DESCRIPCION_CORTA ELSE CODIGO END AS NOMBRE, DESCRIPCION, IMAGEN "
        STR_SQL = STR_SQL & " FROM TBL_REFERENCIAS A "
        STR_SQL = STR_SQL & " WHERE ELIMINADO = 0 AND PRINCIPAL = 1 "

        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
        End If

        Try
            Dim WS As Services
            WS = New Services
            Try
            WS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim B() As Byte
            B = WS.DB_DATASET(STR_SQL, STR_TOKEN, STR_BD)
            Dim DS As DataSet
            DS = DecompressData(B)

            ' Finally disposes the proxy before the table reaches the caller.
            Return DS.Tables(0)
            Finally
                WS.Dispose()
            End Try
        Catch ex As Exception

        End Try

        Return DTT

    End Function

End Module
