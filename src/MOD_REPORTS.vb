''' <summary>
''' Produces the program's printed output in two forms: reports opened through FRM_REPORTS.Ficha,
''' and narrow receipt tickets sent straight to a printer. Data comes from SQL strings run through
''' the web service proxy's DB_DATATABLE, which returns a whole DataTable, or through the scalar
''' helpers STR_SCALAR, LNG_SCALAR and DBL_SCALAR, and most queries filter on the logged-in user's
''' LID_LOGIN. DTT_REPORTS builds a one-row company header table and calls IMAGETOBYTE to put the
''' logo inside it as bytes. IMPRIMIR_LISTADO_FECHAS asks for a date range and for some listings
''' rebuilds a per-user temporary table first; it then passes a report file and a selection formula
''' to FRM_REPORTS.Ficha. IMPRIMIR_TICKET fills a ticket object for each kind of document and prints
''' it, and the two invoice kinds print and cut one copy at a time inside their own loop.
''' </summary>
Module MOD_REPORTS
    ''' <summary>
    ''' Returns a table with exactly one row of the user's company header data. The row is added
    ''' after the Try block ends, so the caller gets one row even when the query finds nothing or
    ''' throws; in those cases the columns hold DBNull. When the query returns several rows, each
    ''' one overwrites the same DataRow and the last row read is the one returned.
    ''' </summary>
    Public Function DTT_REPORTS() As DataTable
        Dim DTT_TMP As New DataTable
        Dim DRW_TMP As DataRow
        Dim STR_DIREC As String

        ' The column names match the field names read in the loop below. IMAGEN is typed as a byte
        ' array so the logo travels inside the table as data rather than as a file path.
        DTT_TMP.Columns.Add(New DataColumn("NOMBRE", GetType(String)))
        DTT_TMP.Columns.Add(New DataColumn("ACTIVIDAD", GetType(String)))
        DTT_TMP.Columns.Add(New DataColumn("NIF", GetType(String)))
        DTT_TMP.Columns.Add(New DataColumn("DIRECCION", GetType(String)))
        DTT_TMP.Columns.Add(New DataColumn("POBLACION", GetType(String)))
        DTT_TMP.Columns.Add(New DataColumn("PROVINCIA", GetType(String)))
        DTT_TMP.Columns.Add(New DataColumn("CODIGO_POSTAL", GetType(String)))
        DTT_TMP.Columns.Add(New DataColumn("GERENTE", GetType(String)))
        DTT_TMP.Columns.Add(New DataColumn("COLEGIADO", GetType(String)))
        DTT_TMP.Columns.Add(New DataColumn("TELEFONO", GetType(String)))
        DTT_TMP.Columns.Add(New DataColumn("IMAGEN", GetType(Byte())))
        DTT_TMP.Columns.Add(New DataColumn("TEXTOPIE1", GetType(String)))
        DTT_TMP.Columns.Add(New DataColumn("TEXTOPIE2", GetType(String)))
        ' A single row is created here, before the query, and the loop fills it in place. This is
        ' why the result always has one row, whatever the query returns.
        DRW_TMP = DTT_TMP.NewRow

        Try
            Dim STR_SQL As String
            Dim DTT_CONSULTA As DataTable
            Dim DTR_CONSULTA As DataTableReader

            ' Filters the control view to the logged-in user's ID. LID_LOGIN is added to the SQL
            ' text directly as a number.
            STR_SQL = "SELECT * FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN
            Dim MY_WS As New SoldaVioWs.Services
            ' The service address is rebuilt from STR_SERVIDOR each time. The same three steps
            ' (new proxy, set Url, call DB_DATATABLE) recur throughout this module.
            MY_WS.Url = STR_SERVIDOR & "/Services.asmx"
            ' DB_DATATABLE runs the SQL with the session token and database name and returns the
            ' full result as a DataTable. The table is then read forward with a DataTableReader.
            DTT_CONSULTA = MY_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
            While DTR_CONSULTA.Read
                ' Every text field is trimmed, so padded values print without trailing spaces. A
                ' DBNull field becomes an empty string through ToString.
                DRW_TMP.Item("NOMBRE") = DTR_CONSULTA.Item("NOMBRE").ToString.Trim
                DRW_TMP.Item("ACTIVIDAD") = DTR_CONSULTA.Item("ACTIVIDAD").ToString.Trim
                DRW_TMP.Item("NIF") = DTR_CONSULTA.Item("NIF").ToString.Trim
                DRW_TMP.Item("DIRECCION") = DTR_CONSULTA.Item("DIRECCION").ToString.Trim
                DRW_TMP.Item("POBLACION") = DTR_CONSULTA.Item("POBLACION").ToString.Trim
                DRW_TMP.Item("PROVINCIA") = DTR_CONSULTA.Item("PROVINCIA").ToString.Trim
                DRW_TMP.Item("CODIGO_POSTAL") = DTR_CONSULTA.Item("CODIGO_POSTAL").ToString.Trim
                DRW_TMP.Item("GERENTE") = DTR_CONSULTA.Item("GERENTE").ToString.Trim
                DRW_TMP.Item("COLEGIADO") = DTR_CONSULTA.Item("COLEGIADO").ToString.Trim
                DRW_TMP.Item("TELEFONO") = DTR_CONSULTA.Item("TELEFONO").ToString.Trim
                ' The IMAGEN column holds a path to an image file on this machine, not image data.
                ' The file is loaded here and turned into bytes.
                STR_DIREC = DTR_CONSULTA.Item("IMAGEN").ToString.Trim
                ' A blank path or a missing file falls back to the built-in Mirotix icon resource,
                ' so the header always carries an image.
                If STR_DIREC = "" Or IO.File.Exists(STR_DIREC) = False Then
                    DRW_TMP.Item("IMAGEN") = IMAGETOBYTE(My.Resources.Iconos.Mirotix)
                Else
                    ' Using disposes the loaded image straight after conversion. Image.FromFile
                    ' keeps the file locked until the Image is disposed, so this releases the logo
                    ' file at once.
                    Using IMG_LOGO As Image = Image.FromFile(STR_DIREC)
                        DRW_TMP.Item("IMAGEN") = IMAGETOBYTE(IMG_LOGO)
                    End Using
                End If
                ' The two footer texts are copied in the same way. TEXTOPIE3, used on invoice
                ' tickets further down, is not part of this table.
                DRW_TMP.Item("TEXTOPIE1") = DTR_CONSULTA.Item("TEXTOPIE1").ToString.Trim
                DRW_TMP.Item("TEXTOPIE2") = DTR_CONSULTA.Item("TEXTOPIE2").ToString.Trim
            End While
            MY_WS.Dispose()
            MY_WS = Nothing
        Catch ex As Exception
            ' The error is shown to the user but not rethrown, so the caller still receives the
            ' header row, possibly empty.
            MsgBox("ERROR AL CARGAR LOS DATOS DE CABECERA DEL INFORME: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        DTT_TMP.Rows.Add(DRW_TMP)
        ' The table takes the name of the view it mirrors, so code that looks tables up by name
        ' finds it as CS_REPORT_DATOS_CONTROL.
        DTT_TMP.TableName = "CS_REPORT_DATOS_CONTROL"
        Return DTT_TMP
    End Function

    ''' <summary>
    ''' Encodes an Image as bytes in its own RawFormat, so a JPEG stays JPEG and a PNG stays PNG. A
    ''' Nothing argument returns Nothing. Any exception while saving is caught and also returns
    ''' Nothing, so callers must handle a null byte array.
    ''' </summary>
    Public Function IMAGETOBYTE(ByVal PIMAGEN As System.Drawing.Image) As Byte()
        Try
            If IsNothing(PIMAGEN) = False Then
                Dim MEMORIA As New IO.MemoryStream
                PIMAGEN.Save(MEMORIA, PIMAGEN.RawFormat)
                ' GetBuffer returns the stream's internal array instead of making a copy, so the
                ' array stays usable after the stream is closed on the next line.
                Dim BYTEMATRIZ As Byte() = MEMORIA.GetBuffer
                MEMORIA.Close()
                Return BYTEMATRIZ
            Else
                ' Nothing in gives Nothing out, without touching any stream.
                Return Nothing
            End If
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Asks for a start and end date and then opens the dated listing named by STR_REPORT.
    ''' CLIENTES_CP and the two REFERENCIASVC kinds rebuild a per-user temporary table and open
    ''' their report at once, with no date formula. The other kinds set a report file and a formula
    ''' prefix, and the shared code after the Select Case adds the date range to that formula.
    ''' </summary>
    Public Sub IMPRIMIR_LISTADO_FECHAS(ByVal STR_REPORT As String)
        Dim STR_SQL As String
        Dim STR_FILTRO As String
        Dim STR_REPORTE As String = ""
        ' Used only by the EMPLEADOS case, to hold the employee number the user types.
        Dim STR_EDR As String = 0
        Dim STR_FECHA_i As String
        Dim STR_FECHA_f As String
        Dim DAT_FECHA_i As Date
        Dim DAT_FECHA_f As Date

        Try
            ' Cancel, or an empty answer, gives an empty string. That cannot be turned into a
            ' Date, so the conversion on the next line throws and the Catch below handles it.
            STR_FECHA_i = InputBox("INTRODUZCA LA FECHA DE INICIO EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2015")
            ' FormatDateTime first converts the typed text to a Date using the current culture. It
            ' then returns a short date string, which is converted back into DAT_FECHA_i. Text
            ' that is not a date throws here. For example, 05/03 with a year under a day-first
            ' culture becomes 5 March.
            DAT_FECHA_i = FormatDateTime(STR_FECHA_i, DateFormat.ShortDate)
            If IsDate(DAT_FECHA_i) = False Then
                MsgBox("INTRODUZCA UNA FECHA DE INICIO VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If
            STR_FECHA_f = InputBox("INTRODUZCA LA FECHA DE FIN EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2015")
            ' The end date goes through the same conversion, and the same Catch handles any
            ' failure.
            DAT_FECHA_f = FormatDateTime(STR_FECHA_f, DateFormat.ShortDate)
            If IsDate(DAT_FECHA_f) = False Then
                MsgBox("INTRODUZCA UNA FECHA DE FIN VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If
        Catch ex As Exception
            ' A bad value for either date ends the routine before any temporary table is deleted
            ' or rebuilt, so earlier results stay as they were.
            MsgBox("ERROR AL TRATAR LA FECHA PARA LA VALIDACIÓN.", MsgBoxStyle.Information, "FECHA INVÁLIDA")
            Exit Sub
        End Try


        ' STR_FILTRO starts empty. The cases that reach the end leave it ending with "in DateTime
        ' (" so the shared code can append the range. The others exit early.
        STR_FILTRO = ""
        Select Case STR_REPORT
            ' Rebuilds TMP_FACTURAS_CP with one row per postal code and town. Each row counts the
            ' user's non-deleted type 2 invoices in the range whose client is not deleted. Rows
            ' are ordered by that count, highest first. The DELETE and the INSERT go to the server
            ' as one batch, separated by a semicolon.
            Case "CLIENTES_CP"
                STR_SQL = " DELETE FROM TMP_FACTURAS_CP WHERE ID_USUARIO = " & LID_LOGIN & ";"
                STR_SQL = STR_SQL & "INSERT INTO TMP_FACTURAS_CP (ID_USUARIO, CUENTA, CODIGO_POSTAL, POBLACION) "
                STR_SQL = STR_SQL & " SELECT A.ID_USUARIO, COUNT(*), C.CODIGO_POSTAL, C.POBLACION "
                STR_SQL = STR_SQL & " FROM TBL_FACTURAS_CABECERAS A "
                ' Clients and towns are joined on the same ID_USUARIO as the invoice, so one
                ' user's invoices never pick up another user's clients or towns.
                STR_SQL = STR_SQL & " INNER JOIN TBL_CLIENTES B ON A.CLIENTE = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
                STR_SQL = STR_SQL & " INNER JOIN TBL_AUX_POBLACIONES AS C ON B.ID_POBLACION = C.ID AND A.ID_USUARIO = C.ID_USUARIO "
                STR_SQL = STR_SQL & " WHERE B.ELIMINADO = 0 AND A.ELIMINADO = 0 AND A.TIPO = 2 "
                ' Every date literal in this module goes through SQL_FORMATO with modes 1 and 2,
                ' so dates reach SQL in one form. BETWEEN includes both the start and end values.
                STR_SQL = STR_SQL & " AND (FECHA BETWEEN " & SQL_FORMATO(DAT_FECHA_i.ToShortDateString, 1, 2)
                STR_SQL = STR_SQL & " AND " & SQL_FORMATO(DAT_FECHA_f.ToShortDateString, 1, 2) & ")"
                STR_SQL = STR_SQL & " GROUP BY C.CODIGO_POSTAL, C.POBLACION, A.ID_USUARIO "
                STR_SQL = STR_SQL & " ORDER BY COUNT(*) DESC "

                ' The report opens only if the batch succeeded. Its filter is empty because the
                ' temporary table already holds only this user's rows for the chosen range.
                If SQL_QUERY(STR_SQL, "", "") = True Then
                    FRM_REPORTS.Ficha("LISTADO FACTURAS CP.rpt", "")
                End If
                ' Leaves before the shared date formula is built, because this report reads the
                ' prepared table.
                Exit Sub

            ' A plain dated listing: the field name is set here and the date range is added after
            ' the Select Case.
            Case "CLIENTES_VENTAS"
                STR_FILTRO = "{CS_REPORT_CLIENTES_VENTAS.FECHA} in DateTime ("
                STR_REPORTE = "LISTADO CLIENTES VENTAS.rpt"

            ' Both kinds fill TMP_REFERENCIAS_VENDIDAS with units and value sold and bought per
            ' reference over the range. They differ only in whether the report is then narrowed to
            ' one brand or to one family.
            Case "REFERENCIASVC_MARCA", "REFERENCIASVC_FAMILIA"
                ' Removes the user's rows from a previous run first, so the INSERT below cannot
                ' duplicate references.
                STR_SQL = " DELETE FROM TMP_REFERENCIAS_VENDIDAS WHERE ID_USUARIO = " & LID_LOGIN
                Call SQL_QUERY(STR_SQL, "", "")

                STR_SQL = " INSERT INTO TMP_REFERENCIAS_VENDIDAS (ID_REFERENCIA, ID_USUARIO, CODIGO, FAMILIA, MARCA, DESCRIPCION) "
                ' Inserts one row per non-deleted reference, with GRUPO stored in the FAMILIA
                ' column. The sale and purchase columns are filled later by the two UPDATE
                ' statements.
                STR_SQL = STR_SQL & " SELECT ID, " & LID_LOGIN & ", CODIGO, GRUPO, MARCA, DESCRIPCION FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
                ' When the user belongs to a group (LID_GRUPO > 0) and BLN_REFERENCIAS is set,
                ' references come from the whole group; otherwise only from the user's own. The
                ' brand and family lists below use the same rule, so they offer the same
                ' references that were inserted here.
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                End If
                ' Adds a placeholder row with reference ID 0 and the text 'SN', taken from the
                ' user's own control row. Sale lines with no reference are turned into ID 0 by
                ' ISNULL further down and join to this row. UNION also drops exact duplicate rows
                ' across the two SELECTs.
                STR_SQL = STR_SQL & " UNION SELECT 0, ID, 'SN', 'SN', 'SN', 'REFERENCIA SIN CODIGO' FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
                ' The results of these intermediate statements are not checked, so the next step
                ' runs even if an earlier one failed.
                Call SQL_QUERY(STR_SQL, "", "")

                'CAMBIO SELECT + INNER JOIN POR UPDATE + SELECT + LEFT JOIN PARA MEJORAR LA VELOCIDAD
                STR_SQL = " UPDATE A SET A.C_VENTA = B.CUENTA, A.P_VENTA = B.TOTAL "
                ' Sets C_VENTA (units) and P_VENTA (value) from a derived table of sales. Because
                ' this is a LEFT JOIN, a reference with no sales in the range gets NULL. The
                ' derived table combines three sources with UNION ALL (debt lines, invoice lines
                ' and bono session consumptions) and then sums them per reference and user.
                STR_SQL = STR_SQL & " FROM TMP_REFERENCIAS_VENDIDAS A "
                STR_SQL = STR_SQL & " LEFT JOIN ( "
                ' ISNULL turns lines without a reference into 0 so they join to the 'SN'
                ' placeholder row. The outer SUM adds the three sources together for each
                ' reference.
                STR_SQL = STR_SQL & " SELECT ISNULL(ID_REFERENCIA,0) AS ID_REFERENCIA, ID_USUARIO, SUM(C) AS CUENTA, SUM(T) AS TOTAL FROM "
                ' Line value is price minus the percentage discount, times quantity. For example
                ' PRECIO 50, DESCUENTO 10 and CANTIDAD 2 give (50 - 5) * 2 = 90.
                STR_SQL = STR_SQL & " (SELECT A.ID_USUARIO, B.ID_REFERENCIA, SUM(B.CANTIDAD) AS C, SUM((PRECIO - (PRECIO * DESCUENTO / 100)) * CANTIDAD) AS T "
                STR_SQL = STR_SQL & " FROM TBL_DEUDAS AS A "
                STR_SQL = STR_SQL & " LEFT JOIN TBL_DEUDAS_LINEAS AS B ON A.ID = B.ID_DEUDA AND A.ID_USUARIO = B.ID_USUARIO "
                ' A debt's lines count when the debt is completed, or when it has DEUDA = 2 and is
                ' still open. The range is checked against the debt's FECHA_IMPAGO, not against an
                ' invoice date.
                STR_SQL = STR_SQL & " WHERE A.ELIMINADO = 0 AND B.ELIMINADO = 0 AND ((A.DEUDA = 2 AND A.COMPLETADO = 0) OR A.COMPLETADO = 1) AND "
                STR_SQL = STR_SQL & " (FECHA_IMPAGO BETWEEN " & SQL_FORMATO(DAT_FECHA_i.ToShortDateString, 1, 2) & " AND " & SQL_FORMATO(DAT_FECHA_f.ToShortDateString, 1, 2) & ")"
                STR_SQL = STR_SQL & " GROUP BY B.ID_REFERENCIA, A.ID_USUARIO "
                STR_SQL = STR_SQL & " UNION ALL "
                ' Second source: lines of the user's type 2 invoices dated in the range. The
                ' columns have no aliases because UNION ALL takes its column names from the first
                ' SELECT.
                STR_SQL = STR_SQL & " SELECT A.ID_USUARIO, B.ID_REFERENCIA, SUM(B.CANTIDAD) ,SUM((PRECIO-(PRECIO*DESCUENTO/100)) * CANTIDAD) "
                STR_SQL = STR_SQL & " FROM TBL_FACTURAS_CABECERAS AS A "
                STR_SQL = STR_SQL & " LEFT JOIN TBL_FACTURAS_LINEAS AS B ON A.ID = B.ID_FACTURA AND A.ID_USUARIO = B.ID_USUARIO "
                ' F is the invoice's linked debt, if that debt is not deleted. G is any
                ' non-deleted bono that points at this invoice. Both are joined only to decide
                ' which invoices are left out.
                STR_SQL = STR_SQL & " LEFT JOIN  (SELECT * FROM TBL_DEUDAS WHERE ELIMINADO = 0) F ON A.DEUDA = F.ID AND A.ID_USUARIO = F.ID_USUARIO "
                STR_SQL = STR_SQL & " LEFT JOIN  (SELECT * FROM TBL_CLIENTES_BONOS WHERE ELIMINADO = 0 AND ID_FACTURA > 0) G ON A.ID = G.ID_FACTURA AND A.ID_USUARIO = G.ID_USUARIO "
                STR_SQL = STR_SQL & " WHERE B.ELIMINADO = 0 AND A.ELIMINADO = 0 AND A.TIPO = 2 AND "
                STR_SQL = STR_SQL & " (A.FECHA BETWEEN " & SQL_FORMATO(DAT_FECHA_i.ToShortDateString, 1, 2) & " AND " & SQL_FORMATO(DAT_FECHA_f.ToShortDateString, 1, 2) & ")"
                ' An invoice counts when it has no debt link (DEUDA is NULL, 0 or -1), when its
                ' linked debt is missing or deleted, or when that debt has DEUDA = 1. An invoice
                ' with a bono attached (G found) is always left out.
                STR_SQL = STR_SQL & " AND ((ISNULL(A.DEUDA,0) = 0 OR A.DEUDA = -1)  OR (A.DEUDA > 0 AND F.ID IS NULL) OR (A.DEUDA > 0 AND F.DEUDA = 1)) AND G.ID IS NULL "
                STR_SQL = STR_SQL & " GROUP BY B.ID_REFERENCIA, A.ID_USUARIO "
                STR_SQL = STR_SQL & " UNION ALL "
                ' Third source: products used in bono sessions, dated by the visit's FECHA and
                ' valued at the reference's PVP instead of a sale price. Each session row goes in
                ' as it is, not grouped first like the other two sources.
                STR_SQL = STR_SQL & " SELECT A.ID_USUARIO, A.ID_REFERENCIA, A.CANTIDAD, A.CANTIDAD * F.PVP "
                STR_SQL = STR_SQL & " FROM TBL_REFERENCIAS_SESIONES A  "
                STR_SQL = STR_SQL & " LEFT JOIN TBL_CLIENTES_BONOS_VISITAS B ON A.ID_VISITA = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
                STR_SQL = STR_SQL & " LEFT JOIN CS_REFERENCIAS F ON A.ID_REFERENCIA = F.ID AND A.ID_USUARIO = F.ID_USUARIO "
                STR_SQL = STR_SQL & " WHERE A.ELIMINADO = 0 AND F.ELIMINADO = 0 AND "
                STR_SQL = STR_SQL & " (B.FECHA BETWEEN " & SQL_FORMATO(DAT_FECHA_i.ToShortDateString, 1, 2) & " AND " & SQL_FORMATO(DAT_FECHA_f.ToShortDateString, 1, 2) & ")"
                ' Closes the union and groups it per reference and user, giving the CUENTA and
                ' TOTAL columns used in the join.
                STR_SQL = STR_SQL & " ) A GROUP BY A.ID_REFERENCIA, A.ID_USUARIO "
                STR_SQL = STR_SQL & " ) B ON A.ID_REFERENCIA = B.ID_REFERENCIA AND A.ID_USUARIO = B.ID_USUARIO "
                ' Runs the sales update before the purchase update. The two write different
                ' columns, so their order does not change the result.
                Call SQL_QUERY(STR_SQL, "", "")

                'CAMBIO SELECT + INNER JOIN POR UPDATE + SELECT + LEFT JOIN PARA MEJORAR LA VELOCIDAD
                STR_SQL = " UPDATE A SET A.C_COMPRA = B.CUENTA, A.P_COMPRA = B.TOTAL "
                ' Fills C_COMPRA and P_COMPRA in the same way, from orders dated by FECHA_PEDIDO.
                ' A returned order (DEVUELTO not 0) subtracts its delivered quantity. For example,
                ' 5 delivered normally and 2 returned give CUENTA 3, and TOTAL multiplies each
                ' signed quantity by the reference's PVC.
                STR_SQL = STR_SQL & " FROM TMP_REFERENCIAS_VENDIDAS A "
                STR_SQL = STR_SQL & " LEFT JOIN ( "
                STR_SQL = STR_SQL & " SELECT B.ID_REFERENCIA, A.ID_USUARIO, SUM(CASE WHEN A.DEVUELTO = 0 THEN B.ENTREGADO ELSE B.ENTREGADO * -1 END) AS CUENTA, "
                STR_SQL = STR_SQL & " SUM(CASE WHEN A.DEVUELTO = 0 THEN B.ENTREGADO ELSE B.ENTREGADO * -1 END * C.PVC) AS TOTAL "
                STR_SQL = STR_SQL & " FROM TBL_PEDIDOS_CABECERAS AS A "
                STR_SQL = STR_SQL & " LEFT JOIN TBL_PEDIDOS_LINEAS AS B ON A.ID = B.ID_PEDIDO AND A.ID_USUARIO = B.ID_USUARIO "
                STR_SQL = STR_SQL & " LEFT JOIN TBL_REFERENCIAS C ON B.ID_REFERENCIA = C.ID AND B.ID_USUARIO = C.ID_USUARIO "
                STR_SQL = STR_SQL & " WHERE B.ELIMINADO = 0 AND A.ELIMINADO = 0 "
                STR_SQL = STR_SQL & " AND (FECHA_PEDIDO BETWEEN " & SQL_FORMATO(DAT_FECHA_i.ToShortDateString, 1, 2) & " AND " & SQL_FORMATO(DAT_FECHA_f.ToShortDateString, 1, 2) & ")"
                STR_SQL = STR_SQL & " GROUP BY B.ID_REFERENCIA, A.ID_USUARIO "
                STR_SQL = STR_SQL & " ) B On A.ID_REFERENCIA = B.ID_REFERENCIA And A.ID_USUARIO = B.ID_USUARIO "
                Call SQL_QUERY(STR_SQL, "", "")

                ' The second step depends on the report: show a list of brands or of families,
                ' then turn the chosen entry into a filter on the temporary table.
                Select Case STR_REPORT
                    Case "REFERENCIASVC_MARCA"
                        ' MAX(ID) gives each brand one representative reference ID, so the
                        ' selection form has an ID to return. For example, a brand whose
                        ' references are 4 and 9 is listed under ID 9. The extra ID_USUARIO and
                        ' ELIMINADO columns are fixed values for the current user.
                        STR_SQL = "Select MAX(ID) As ID, MARCA, " & LID_LOGIN & " AS ID_USUARIO, 0 As ELIMINADO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        STR_SQL = STR_SQL & " GROUP BY MARCA"
                        ' FICHA shows the list and leaves the choice in ID_BUSCADO, which is read
                        ' straight afterwards.
                        FRM_SELECCION_FILTRO.FICHA("MARCA", STR_SQL, "", True)
                        ' An ID_BUSCADO above 0 means the user picked an entry. Otherwise
                        ' STR_FILTRO stays empty and the report lists every brand.
                        If FRM_SELECCION_FILTRO.ID_BUSCADO > 0 Then
                            ' Reads the brand text back from the representative reference. In the
                            ' example above, choosing ID 9 returns that brand's name.
                            STR_SQL = "Select MARCA FROM TBL_REFERENCIAS WHERE ID = " & FRM_SELECCION_FILTRO.ID_BUSCADO
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                            End If
                            Dim LOCALIZA As String = STR_SCALAR(STR_SQL, "", "")
                            If LOCALIZA <> "" Then
                                ' SQL_FORMATO with modes 6 and 2 formats the text for the report
                                ' formula. An empty lookup result leaves the report unfiltered.
                                STR_FILTRO = "{TMP_REFERENCIAS_VENDIDAS.MARCA} = " & SQL_FORMATO(LOCALIZA, 6, 2)
                            End If
                        End If
                    Case "REFERENCIASVC_FAMILIA"
                        ' Same steps as the brand list, grouped by GRUPO. The chosen value filters
                        ' the FAMILIA column, which holds GRUPO as copied by the INSERT above.
                        STR_SQL = "Select MAX(ID) As ID, GRUPO, " & LID_LOGIN & " AS ID_USUARIO, 0 As ELIMINADO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
                        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                            STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                        Else
                            STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                        End If
                        STR_SQL = STR_SQL & " GROUP BY GRUPO"
                        ' As with brands, a cancelled or empty choice leaves STR_FILTRO empty and
                        ' the report shows every family.
                        FRM_SELECCION_FILTRO.FICHA("GRUPO", STR_SQL, "", True)
                        If FRM_SELECCION_FILTRO.ID_BUSCADO > 0 Then
                            STR_SQL = "Select GRUPO FROM TBL_REFERENCIAS WHERE ID = " & FRM_SELECCION_FILTRO.ID_BUSCADO
                            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                                STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                            Else
                                STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                            End If
                            Dim LOCALIZA As String = STR_SCALAR(STR_SQL, "", "")
                            If LOCALIZA <> "" Then
                                STR_FILTRO = "{TMP_REFERENCIAS_VENDIDAS.FAMILIA} = " & SQL_FORMATO(LOCALIZA, 6, 2)
                            End If
                        End If
                End Select
                ' Both variants open the same report file. No date formula is added, because the
                ' temporary table already holds only the chosen range, so the routine exits here.
                FRM_REPORTS.Ficha("LISTADO VENDIDAS MARCA.rpt", STR_FILTRO)
                Exit Sub

            ' Both kinds total the period's invoice lines by VAT type into TMP_FACTURAS_IVA and
            ' then open the invoice listing. FACTURACIONA uses TIPO 2 and letter 'T'; FACTURACIONB
            ' uses TIPO 1 and letter 'F'.
            Case "FACTURACIONA", "FACTURACIONB"
                STR_SQL = " DELETE FROM TMP_FACTURAS_IVA WHERE ID_USUARIO = " & LID_LOGIN
                ' If the old rows cannot be deleted, the routine stops, so old and new totals are
                ' never mixed.
                If SQL_QUERY(STR_SQL, "", "") = False Then
                    MsgBox("NO SE HA PODIDO ELIMINAR LA TABLA TEMPORAL DE IMPRESION")
                    Exit Sub
                End If

                STR_SQL = "INSERT INTO TMP_FACTURAS_IVA (ID_USUARIO, TIPO_IVA, DESCRIPCION, TOTAL) "
                STR_SQL = STR_SQL & " Select A.ID_USUARIO, A.IVA, A.DESCRIPCION, SUM(A.TOT) As IMPORTE "
                STR_SQL = STR_SQL & " FROM ("
                ' The inner query totals lines per invoice and VAT type, and the outer query sums
                ' those per VAT type. For example, two invoices with 21% lines of 100 and 50 give
                ' one 21% row of 150.
                STR_SQL = STR_SQL & " Select A.ID_USUARIO, A.ID_FACTURA, A.FECHA, A.IVA, B.DESCRIPCION, SUM(A.TOTAL) As TOT "
                STR_SQL = STR_SQL & " FROM CS_FACTURAS_LINEAS As A"
                STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_TIPO_IVA B On A.IVA = B.ID And A.ID_USUARIO = B.ID_USUARIO "
                STR_SQL = STR_SQL & " WHERE (A.FECHA BETWEEN " & SQL_FORMATO(DAT_FECHA_i.ToShortDateString, 1, 2)
                STR_SQL = STR_SQL & " And " & SQL_FORMATO(DAT_FECHA_f.ToShortDateString, 1, 2) & ")"
                ' Only one of these two lines adds a TIPO condition, depending on the report name.
                If STR_REPORT = "FACTURACIONA" Then STR_SQL = STR_SQL & " And A.TIPO = 2"
                If STR_REPORT = "FACTURACIONB" Then STR_SQL = STR_SQL & " And A.TIPO = 1"
                STR_SQL = STR_SQL & " And A.ID_USUARIO = " & LID_LOGIN
                STR_SQL = STR_SQL & " GROUP BY A.ID_USUARIO, A.ID_FACTURA, A.FECHA, B.DESCRIPCION, A.IVA) A "
                STR_SQL = STR_SQL & " GROUP BY A.ID_USUARIO, A.IVA, A.DESCRIPCION"
                ' A failed insert shows a message, but the report is still opened below.
                If SQL_QUERY(STR_SQL, "", "") = False Then MsgBox("NO SE HA PODIDO ACTUALIZAR LOS CAMPOS EN LA TABLA TEMPORAL DE IMPRESION")

                If STR_REPORT = "FACTURACIONA" Then
                    ' The formula pairs the invoice letter with the date range that is completed
                    ' after the Select Case.
                    STR_FILTRO = "{CS_REPORT_FACTURAS.LETRA} = 'T' AND {CS_REPORT_FACTURAS.FECHA} in DateTime ("
                    STR_REPORTE = "LISTADO FACTURAS.RPT"
                End If
                If STR_REPORT = "FACTURACIONB" Then
                    STR_FILTRO = "{CS_REPORT_FACTURAS.LETRA} = 'F' AND {CS_REPORT_FACTURAS.FECHA} in DateTime ("
                    STR_REPORTE = "LISTADO FACTURAS.RPT"
                End If

            ' Starts with a date-only formula. If the user picks one of their suppliers and its
            ' name is found, the formula is replaced by a name-plus-date formula. Cancelling the
            ' choice keeps all suppliers in the listing.
            Case "PROVEEDOR"
                STR_FILTRO = "{CS_REPORT_VENCIMIENTOS_RESUMEN.FECHA} in DateTime ("
                FRM_SELECCION_FILTRO.FICHA("RAZON_SOCIAL", "SELECT * FROM TBL_PROVEEDORES WHERE ID_USUARIO = " & LID_LOGIN, "", True)
                If FRM_SELECCION_FILTRO.ID_BUSCADO > 0 Then
                    Dim STR_RAZON_SOCIAL As String = STR_SCALAR("SELECT RAZON_SOCIAL FROM TBL_PROVEEDORES WHERE ID = " & FRM_SELECCION_FILTRO.ID_BUSCADO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    If STR_RAZON_SOCIAL <> "" Then
                        ' The supplier name is formatted with SQL_FORMATO modes 6 and 2, as the
                        ' brand and family names are.
                        STR_FILTRO = "{CS_REPORT_VENCIMIENTOS_RESUMEN.RAZON_SOCIAL} = " & SQL_FORMATO(STR_RAZON_SOCIAL, 6, 2)
                        STR_FILTRO = STR_FILTRO & " AND {CS_REPORT_VENCIMIENTOS_RESUMEN.FECHA} in DateTime ("
                    End If
                End If
                STR_REPORTE = "LISTADO FACTURAS PROVEEDOR.rpt"
            Case "VENCIMIENTOS"
                ' The remaining cases only choose the date field and the report file; the range is
                ' added after the Select Case.
                STR_FILTRO = "{CS_REPORT_VENCIMIENTOS.FECHA_VTO} in DateTime ("
                STR_REPORTE = "LISTADO VENCIMIENTOS.rpt"
            Case "GASTOS"
                STR_FILTRO = "{CS_REPORT_GASTOS.FECHA} in DateTime ("
                STR_REPORTE = "LISTADO GASTOS.rpt"
            Case "EMPLEADOS"
                ' Cancel gives an empty string, which IsNumeric rejects on the next line.
                STR_EDR = InputBox("INTRODUZCA EL CODIGO DE EMPLEADO DEL 1 AL 10. EJEMPLO:1")
                If IsNumeric(STR_EDR) = False Then
                    MsgBox("DEBE INTRODUCIR UN NUMERO DE EMPLEADO VALIDO")
                    Exit Sub
                Else
                    ' STR_EDR is a String; comparing it with numbers converts it to a number. So
                    ' "10" passes, while "0" and "11" are refused: the accepted range is 1 to 10
                    ' inclusive.
                    If STR_EDR < 1 Or STR_EDR > 10 Then
                        MsgBox("DEBE INTRODUCIR UN NUMERO DE EMPLEADO DEL 1 AL 10")
                        Exit Sub
                    End If
                End If
                ' The number goes into the formula as typed, followed by the date-field prefix.
                STR_FILTRO = "{CS_REPORT_CONTROL_EMPLEADOS.EMPLEADO} = " & STR_EDR & " AND {CS_REPORT_CONTROL_EMPLEADOS.FECHA} in DateTime ("
                STR_REPORTE = "CONTROL EMPLEADOS.rpt"
            Case "PRESUPUESTOS"
                STR_FILTRO = "{CS_REPORT_PRESUPUESTOS.FECHA} in DateTime ("
                STR_REPORTE = "LISTADO PRESUPUESTOS.rpt"
            Case "DEUDAS"
                STR_FILTRO = "{CS_REPORT_DEUDAS.FECHA_IMPAGO} in DateTime ("
                STR_REPORTE = "LISTADO DEUDAS.rpt"
            Case "PEDIDOS"
                STR_FILTRO = "{CS_REPORT_PEDIDOS.FECHA} in DateTime ("
                STR_REPORTE = "LISTADO PEDIDOS.rpt"
        End Select

        ' Appends the range. With placeholder year YYYY, 5 March to 31 March gives "... in
        ' DateTime (YYYY, 03, 05, 00, 00, 00) to DateTime (YYYY, 03, 31, 23, 59, 59)". Month and
        ' day are padded to two digits, and the end time 23:59:59 makes the whole last day count.
        STR_FILTRO = STR_FILTRO & DAT_FECHA_i.Year.ToString & ", " & DAT_FECHA_i.Month.ToString.PadLeft(2, "0") & ", " & DAT_FECHA_i.Day.ToString.PadLeft(2, "0")
        STR_FILTRO = STR_FILTRO & ", 00, 00, 00) to DateTime (" & DAT_FECHA_f.Year.ToString & ", " & DAT_FECHA_f.Month.ToString.PadLeft(2, "0") & ", " & DAT_FECHA_f.Day.ToString.PadLeft(2, "0")
        STR_FILTRO = STR_FILTRO & ", 23, 59, 59)"

        ' Opens the report file chosen above with the finished formula.
        FRM_REPORTS.Ficha(STR_REPORTE, STR_FILTRO)
    End Sub

    '***********************************************************************************
    '*********************IMPRIMIR TICKET ******************************
    '***********************************************************************************
    Public Sub IMPRIMIR_TICKET(ByVal STR_LISTADO As String, Optional ByVal LID As Long = 0)
        ' Builds a ticket of the kind named by STR_LISTADO for record LID and prints it on
        ' STR_IMPRESORA. The two invoice kinds build, print and cut one ticket per copy inside
        ' their own loop and then exit. Every other kind fills MIS_COSICAS and reaches the single
        ' print at the end. When STR_IMPRIMIR_LOGO is 1, the logo is sent before any ticket text,
        ' so it prints once even when several invoice copies follow.
        If LNG_FILTRO(STR_IMPRIMIR_LOGO) = 1 Then RawPrinterHelper.ImprimeLogo(STR_IMPRESORA)

        ' A printer name containing GENERIC, TICKETS or POS400, in any letter case, gets the
        ' device font at size 10. Any other printer gets Lucida Console at size 8. These shared
        ' font settings are set before any ticket is built.
        If STR_IMPRESORA.ToUpper.Contains("GENERIC") Or STR_IMPRESORA.ToUpper.Contains("TICKETS") Or STR_IMPRESORA.ToUpper.Contains("POS400") Then
            NombreDeLaFuente = "Device font 10cpi"
            TamanoDeLaFuente = 10
        Else
            NombreDeLaFuente = "Lucida Console"
            TamanoDeLaFuente = 8
        End If
        Dim STR_SQL As String = ""
        ' MIS_COSICAS is the ticket used by the single-print kinds. The invoice kinds also use its
        ' MaximoCaracter, set here from STR_LINEAS, as the width when splitting footer text.
        Dim MIS_COSICAS As New ticket
        MIS_COSICAS.MaximoCaracter = LNG_FILTRO(STR_LINEAS)
        Select Case STR_LISTADO
            Case "PRESUPUESTO"
                MIS_COSICAS.MaximoCaracter = LNG_FILTRO(STR_LINEAS)
                ' Each header field comes from its own STR_SCALAR query on the user's company
                ' data. Most kinds below follow this one-query-per-field pattern.
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT DIRECCION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT CODIGO_POSTAL + ' ' + POBLACION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT PROVINCIA FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("TEL: " & STR_SCALAR("SELECT TELEFONO FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))

                ' Budget number, client and date-time are read from the budget summary view for
                ' LID, each with the user filter.
                MIS_COSICAS.AnadirLineaSubcabeza("PRESUPUESTO: " & STR_SCALAR("SELECT NUMERO FROM CS_REPORT_PRESUPUESTOS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaSubcabeza("CLIENTE: " & STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_PRESUPUESTOS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaSubcabeza(STR_SCALAR("SELECT FECHA + HORA FROM CS_REPORT_PRESUPUESTOS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))

                ' Budget lines are fetched in one query and added in the order the service returns
                ' them.
                STR_SQL = "SELECT * FROM CS_REPORT_PRESUPUESTOS_LINEAS WHERE ID_PRESUPUESTO = " & LID & " AND ID_USUARIO = " & LID_LOGIN
                Dim MY_WS As New SoldaVioWs.Services
                MY_WS.Url = STR_SERVIDOR & "/Services.asmx"

                Dim DTT_CONSULTA As DataTable
                Dim DTR_CONSULTA As DataTableReader
                DTT_CONSULTA = MY_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                While DTR_CONSULTA.Read
                    ' Each line adds quantity, description and price, formatted by STR_FORMATO
                    ' with modes 7, 6 and 2. The description also passes through RemoveDiacritics.
                    MIS_COSICAS.AnadirElemento(STR_FORMATO(DTR_CONSULTA.Item("CANTIDAD").ToString, 7, 2), RemoveDiacritics(STR_FORMATO(DTR_CONSULTA.Item("DESCRIPCION").ToString, 6, 2)), STR_FORMATO(DTR_CONSULTA.Item("PRECIO").ToString, 2, 2))
                End While
                ' The proxy is disposed once the lines are read. The totals that follow use the
                ' scalar helpers.
                DTR_CONSULTA.Close()
                MY_WS.Dispose()
                MY_WS = Nothing
                MIS_COSICAS.AnadirTotal("BASE IMPONIBLE", STR_FORMATO(STR_SCALAR("SELECT BASE_IMP FROM CS_REPORT_PRESUPUESTOS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""), 2, 2))
                ' The tax label follows the REGION registry setting: empty or ESPAÑA PENINSULA
                ' prints IVA, and ISLAS CANARIAS prints IGIC. Any other region prints no tax line.
                ' Both labels read the same IVA column.
                Select Case GetSetting("ZALVORIO", "GENERAL", "REGION", "")
                    Case "", "ESPAÑA PENINSULA"
                        MIS_COSICAS.AnadirTotal("IVA", STR_FORMATO(STR_SCALAR("SELECT IVA FROM CS_REPORT_PRESUPUESTOS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""), 2, 2))
                    Case "ISLAS CANARIAS"
                        MIS_COSICAS.AnadirTotal("IGIC", STR_FORMATO(STR_SCALAR("SELECT IVA FROM CS_REPORT_PRESUPUESTOS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""), 2, 2))
                End Select
                MIS_COSICAS.AnadirTotal("TOTAL", STR_FORMATO(STR_SCALAR("SELECT TOTAL FROM CS_REPORT_PRESUPUESTOS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""), 2, 2))

            ' Invoice variant that reads each field with a separate query and builds a new ticket
            ' for every copy. The client, the client's points flag and this invoice's points are
            ' read once, before the copy loop.
            Case "FACTURA VENTA 27"

                Dim LID_CLIENTE As Long = LNG_SCALAR("SELECT CLIENTE FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID, "", "")
                ' Any non-zero PUNTOS on the client counts as taking part in points.
                Dim BLN_PUNTOS_CLIENTE As Boolean = LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES WHERE ID = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "") <> 0
                Dim LNG_PUNTOS As Long = LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES_PUNTOS WHERE ID_FACTURA = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                ' STR_COPIAS sets the number of copies. A value of 0 or less skips the loop, so
                ' nothing prints for this kind.
                Dim LNG_CUENTA As Integer = LNG_FILTRO(STR_COPIAS)

                For I = 1 To LNG_CUENTA
                    ' A new ticket per copy means lines from the previous copy are never carried
                    ' over.
                    Dim MIS_COSICAS_I As New ticket
                    MIS_COSICAS_I.MaximoCaracter = LNG_FILTRO(STR_LINEAS)
                    MIS_COSICAS_I.AnadirLineaCabeza(STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                    MIS_COSICAS_I.AnadirLineaCabeza(STR_SCALAR("SELECT DIRECCION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                    MIS_COSICAS_I.AnadirLineaCabeza(STR_SCALAR("SELECT CODIGO_POSTAL + ' ' + POBLACION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                    ' The province is printed only for TIPO 2 invoices.
                    If LNG_SCALAR("SELECT TIPO FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID, "", "") = 2 Then
                        MIS_COSICAS_I.AnadirLineaCabeza(STR_SCALAR("SELECT PROVINCIA FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                    End If
                    MIS_COSICAS_I.AnadirLineaCabeza("TEL: " & STR_SCALAR("SELECT TELEFONO FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                    MIS_COSICAS_I.AnadirLineaCabeza("NIF: " & STR_SCALAR("SELECT NIF FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                    MIS_COSICAS_I.AnadirLineaCabeza(STR_SCALAR("SELECT GERENTE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                    ' TIPO 1 is labelled FACTURA and any other TIPO FACTURA SIMPL.; the number
                    ' passes through LNG_FILTRO before printing.
                    If LNG_SCALAR("SELECT TIPO FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID = " & LID, "", "") = 1 Then
                        MIS_COSICAS_I.AnadirLineaCabeza("FACTURA: " & LNG_FILTRO(STR_SCALAR("SELECT NUMERO FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID, "", "")))
                    Else
                        MIS_COSICAS_I.AnadirLineaCabeza("FACTURA SIMPL: " & LNG_FILTRO(STR_SCALAR("SELECT NUMERO FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID, "", "")))
                    End If
                    ' Left cuts the client name to 18 characters.
                    MIS_COSICAS_I.AnadirLineaCabeza("CLIENTE: " & Left(STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID, "", ""), 18))
                    MIS_COSICAS_I.AnadirLineaCabeza(STR_SCALAR("SELECT FECHA + HORA FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID, "", ""))

                    ' The proxy created here is used for both the lines query and the VAT query
                    ' below.
                    STR_SQL = "SELECT * FROM CS_REPORT_FACTURAS_LINEAS WHERE ID_FACTURA = " & LID & " AND ID_USUARIO = " & LID_LOGIN
                    Dim MY_WS As New SoldaVioWs.Services
                    MY_WS.Url = STR_SERVIDOR & "/Services.asmx"

                    Dim DTT_CONSULTA As DataTable
                    Dim DTR_CONSULTA As DataTableReader

                    DTT_CONSULTA = MY_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                    DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                    While DTR_CONSULTA.Read
                        MIS_COSICAS_I.AnadirElemento(STR_FORMATO(DTR_CONSULTA.Item("CANTIDAD").ToString, 7, 2), RemoveDiacritics(STR_FORMATO(DTR_CONSULTA.Item("DESCRIPCION").ToString, 6, 2)), STR_FORMATO(DTR_CONSULTA.Item("PRECIO").ToString, 2, 2))
                    End While
                    DTR_CONSULTA.Close()
                    ' Tax is not read from the summary view. It is worked out for each VAT type
                    ' from the line totals that follow.
                    MIS_COSICAS_I.AnadirTotal("BASE IMPONIBLE", STR_FORMATO(STR_SCALAR("SELECT BASE_IMP FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID, "", ""), 2, 2))
                    'IMPRIMIR VARIAS VECES LOS IVA EN EL CASO DE QUE EXISTAN
                    STR_SQL = " SELECT A.IVA, B.DESCRIPCION, SUM(A.TOTAL) AS IMPORTE "
                    ' Groups this invoice's lines by VAT type, so an invoice with several rates
                    ' prints one tax line per rate.
                    STR_SQL = STR_SQL & " FROM CS_FACTURAS_LINEAS A "
                    STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
                    STR_SQL = STR_SQL & " WHERE A.ID_FACTURA = " & LID & " AND A.ID_USUARIO = " & LID_LOGIN
                    STR_SQL = STR_SQL & " GROUP BY A.IVA, B.DESCRIPCION "
                    DTT_CONSULTA = MY_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                    DTR_CONSULTA = DTT_CONSULTA.CreateDataReader

                    While DTR_CONSULTA.Read
                        Dim DBL_TEMPORAL As Double = DBL_FILTRO(DTR_CONSULTA.Item("IMPORTE").ToString)
                        Dim LID_IVA As Long = LNG_FILTRO(DTR_CONSULTA.Item("IVA").ToString)
                        ' The rate is read from TBL_AUX_TIPO_IVA by the VAT ID on the line.
                        Dim DBL_CUANTIA As Double = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA)
                        ' Takes the tax out of a tax-inclusive amount. For example, 121 at VALOR
                        ' 21 gives 121 - 121 / 1.21 = 121 - 100 = 21. A rate of 0 gives 0.
                        DBL_TEMPORAL = DBL_TEMPORAL - (DBL_TEMPORAL / (1 + (DBL_CUANTIA / 100)))
                        Select Case GetSetting("ZALVORIO", "GENERAL", "REGION", "")
                            Case "", "ESPAÑA PENINSULA"
                                MIS_COSICAS_I.AnadirTotal("IVA " & STR_FORMATO(DTR_CONSULTA.Item("DESCRIPCION").ToString, 6, 2), STR_FORMATO(DBL_TEMPORAL.ToString, 2, 2))
                            Case "ISLAS CANARIAS"
                                MIS_COSICAS_I.AnadirTotal("IGIC " & STR_FORMATO(DTR_CONSULTA.Item("DESCRIPCION").ToString, 6, 2), STR_FORMATO(DBL_TEMPORAL.ToString, 2, 2))
                        End Select
                    End While
                    DTR_CONSULTA.Close()
                    ' The proxy is disposed here. This is why the cross-sale block below creates a
                    ' new one.
                    MY_WS.Dispose()
                    MY_WS = Nothing

                    ' TOTAL comes from the summary view, not from adding up the lines.
                    Dim DBL_TOTAL As Double = DBL_SCALAR("SELECT TOTAL FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID)
                    MIS_COSICAS_I.AnadirTotal("TOTAL", STR_FORMATO(CStr(DBL_TOTAL), 2, 2))
                    MIS_COSICAS_I.AnadirTotal("FORMA DE PAGO", STR_SCALAR("SELECT FPAGO FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID, "", ""))

                    ' ENTREGADO and CAMBIO are sums over every payment row recorded for this
                    ' invoice.
                    MIS_COSICAS_I.AnadirTotal("ENTREGADO", STR_FORMATO(CStr(DBL_SCALAR("SELECT SUM(COBRADO) FROM TBL_COBROS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID_FACTURA = " & LID)), 2, 2))
                    MIS_COSICAS_I.AnadirTotal("CAMBIO", STR_FORMATO(CStr(DBL_SCALAR("SELECT SUM(CAMBIO) FROM TBL_COBROS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID_FACTURA = " & LID)), 2, 2))
                    MIS_COSICAS_I.AnadeLineaAlPie("GRACIAS POR SU VISITA")

                    'NUEVA FUNCIONALIDAD IMPRIMIR PUNTOS
                    If BLN_PUNTOS_CLIENTE And BLN_PUNTOS And BLN_IMPRIMIR_PUNTOS And LNG_PUNTOS > 0 Then
                        ' This block runs only when the client takes part in points, both global
                        ' flags are on and this invoice earned more than 0 points. DAT_BASE is
                        ' today minus LNG_VALIDEZ days, so with a validity of 90 days only
                        ' unredeemed points (CANJEO = 0) from the last 90 days are added up.
                        Dim DAT_BASE As Date = DateAdd(DateInterval.Day, LNG_VALIDEZ * -1, Today)
                        Dim LNG_CUENTA_PTO As Long
                        STR_SQL = "SELECT SUM(TOTAL) AS PTO FROM CS_CLIENTES_PUNTOS WHERE CANJEO = 0 AND ID_CLIENTE = " & LID_CLIENTE
                        STR_SQL = STR_SQL & " AND FECHA >= " & SQL_FORMATO(DAT_BASE.ToShortDateString, 1, 2)
                        STR_SQL = STR_SQL & " GROUP BY ID_CLIENTE"
                        ' GROUP BY ID_CLIENTE returns at most one row, the client's total.
                        LNG_CUENTA_PTO = LNG_SCALAR(STR_SQL, "", "")

                        Dim STR_F_COMPRA As String = STR_SCALAR("SELECT FECHA FROM TBL_CLIENTES_PUNTOS WHERE ID_FACTURA = " & LID, "", "")
                        ' The expiry shown is this invoice's points date plus LNG_VALIDEZ days. It
                        ' is converted to a short date string and then back to a Date.
                        Dim DAT_F_COMPRA As Date = DateAdd(DateInterval.Day, LNG_VALIDEZ, CDate(STR_F_COMPRA)).ToShortDateString
                        MIS_COSICAS_I.AnadeLineaAlPie("")
                        MIS_COSICAS_I.AnadeLineaAlPie("TIENE " & LNG_CUENTA_PTO & " PUNTOS ACUMULABLES")
                        MIS_COSICAS_I.AnadeLineaAlPie("VALIDOS HASTA EL " & DAT_F_COMPRA)
                        MIS_COSICAS_I.AnadeLineaAlPie("CONSULTE LAS PROMOCIONES DISPONIBLES")
                    End If
                    '****************************************************************************************
                    '*************** VENTA CRUZADA ***************************
                    '****************************************************************************************
                    Dim BLN_VC_ACTIVADO As Boolean = False
                    ' Cross-sale messages print only when the user's VC marketing flag is
                    ' non-zero.
                    BLN_VC_ACTIVADO = LNG_SCALAR("SELECT VC FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN, "", "") <> 0
                    If BLN_VC_ACTIVADO Then
                        STR_SQL = "SELECT * FROM CS_VENTACRUZADA_IMPRIMIR WHERE ID_FACTURA = " & LID & " AND ID_USUARIO = " & LID_LOGIN
                        ' A new proxy replaces the one disposed above and is itself disposed at
                        ' the end of the block.
                        MY_WS = New SoldaVioWs.Services
                        MY_WS.Url = STR_SERVIDOR & "/Services.asmx"

                        DTT_CONSULTA = MY_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                        DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                        Dim LID_VC As Long
                        Dim STR_MENSAJE_VC As String
                        While DTR_CONSULTA.Read
                            ' Each matching row names a cross-sale entry. Its MENSAJE is fetched
                            ' and, if not empty, added to the footer after a blank line.
                            LID_VC = LNG_FILTRO(DTR_CONSULTA.Item("ID_VC").ToString)
                            STR_MENSAJE_VC = STR_SCALAR("SELECT MENSAJE FROM TBL_MARKETING_VENTACRUZADA WHERE ID = " & LID_VC & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                            If STR_MENSAJE_VC <> "" Then
                                MIS_COSICAS_I.AnadeLineaAlPie("") 'LINEA VACIA
                                ' CortarCadenaPorPalabras splits the message at the width of
                                ' MIS_COSICAS, which was set from the same STR_LINEAS value as
                                ' this copy.
                                Dim MYARRAY As IList = CortarCadenaPorPalabras(STR_MENSAJE_VC, MIS_COSICAS.MaximoCaracter)
                                For Each LINEA As String In MYARRAY
                                    MIS_COSICAS_I.AnadeLineaAlPie(LINEA)
                                Next LINEA
                            End If
                        End While
                        DTR_CONSULTA.Close()
                        MY_WS.Dispose()
                        MY_WS = Nothing
                    End If

                    MIS_COSICAS_I.AnadeLineaAlPie("") 'LINEA VACIA
                    '****************************************************************************************
                    '*************** FIN VENTA CRUZADA ***************************
                    '****************************************************************************************
                    Dim STR_LOPD As String = STR_SCALAR("SELECT TEXTOPIE3 FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, "", "")
                    If STR_LOPD <> "" Then
                        Dim MYARRAY As IList = CortarCadenaPorPalabras(STR_LOPD, MIS_COSICAS.MaximoCaracter)
                        For Each LINEA As String In MYARRAY
                            MIS_COSICAS_I.AnadeLineaAlPie(LINEA)
                        Next LINEA
                    End If
                    '****************************************************************************************
                    '****************************************************************************************
                    MIS_COSICAS_I.ImprimeTicket(STR_IMPRESORA)
                    'CORTAR VALE
                    If LNG_FILTRO(STR_CORTAR) = 1 Then RawPrinterHelper.FullCut(STR_IMPRESORA)
                Next
                ' Leaves without reaching the shared print at the end, because every copy has
                ' already been printed and cut.
                Exit Sub

            Case "FACTURA VENTA"
                '****************************************************************************************
                '**************** PORCION CODIGO PARA QUE LAS IMPRESORAS DE POS NO DEN PROBLEMAS **********
                '****************************************************************************************
                Dim MY_WS_TICKET As New SoldaVioWs.Services

                Dim LID_CLIENTE As Long = 0
                Dim LNG_TIPO As Long = 0

                ' Client and TIPO are read once from the invoice header. If no row matches, both
                ' stay 0.
                STR_SQL = "SELECT * FROM TBL_FACTURAS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID
                MY_WS_TICKET.Url = STR_SERVIDOR & "/Services.asmx"

                Dim DTT_CONSULTA As DataTable
                Dim DTR_CONSULTA As DataTableReader
                DTT_CONSULTA = MY_WS_TICKET.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                While DTR_CONSULTA.Read
                    LID_CLIENTE = LNG_FILTRO(DTR_CONSULTA.Item("CLIENTE").ToString)
                    LNG_TIPO = LNG_FILTRO(DTR_CONSULTA.Item("TIPO").ToString)
                End While
                DTR_CONSULTA.Close()

                ' Copy count comes from STR_COPIAS, as in the other invoice variant.
                Dim LNG_CUENTA_COPIAS_DOS As Integer = LNG_FILTRO(STR_COPIAS)
                For I = 1 To LNG_CUENTA_COPIAS_DOS
                    Dim MIS_COSICAS_I As New ticket
                    MIS_COSICAS_I.MaximoCaracter = LNG_FILTRO(STR_LINEAS)

                    ' POB_C is built in SQL as postal code, a space and the town, so it prints as
                    ' one line.
                    STR_SQL = "SELECT *,  CODIGO_POSTAL + ' ' + POBLACION AS POB_C FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN
                    DTT_CONSULTA = MY_WS_TICKET.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                    DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                    While DTR_CONSULTA.Read
                        MIS_COSICAS_I.AnadirLineaCabeza(DTR_CONSULTA.Item("NOMBRE").ToString)
                        MIS_COSICAS_I.AnadirLineaCabeza(DTR_CONSULTA.Item("DIRECCION").ToString)
                        MIS_COSICAS_I.AnadirLineaCabeza(DTR_CONSULTA.Item("POB_C").ToString)
                        ' The province is printed only on TIPO 2 invoices, as in the other invoice
                        ' variant.
                        If LNG_TIPO = 2 Then MIS_COSICAS_I.AnadirLineaCabeza(DTR_CONSULTA.Item("PROVINCIA").ToString)
                        MIS_COSICAS_I.AnadirLineaCabeza("TEL: " & DTR_CONSULTA.Item("TELEFONO").ToString)
                        MIS_COSICAS_I.AnadirLineaCabeza("NIF: " & DTR_CONSULTA.Item("NIF").ToString)
                        MIS_COSICAS_I.AnadirLineaCabeza(DTR_CONSULTA.Item("GERENTE").ToString)
                    End While
                    DTR_CONSULTA.Close()

                    Dim DBL_BI As Double = 0
                    Dim DBL_TOTAL As Double = 0
                    Dim STR_FPAGO As String = ""
                    ' Summary fields are read in one query, and the base, total and payment method
                    ' are kept in variables for the totals printed after the lines.
                    STR_SQL = "SELECT *, FECHA + HORA AS FECHA_C FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
                    DTT_CONSULTA = MY_WS_TICKET.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                    DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                    While DTR_CONSULTA.Read
                        ' TIPO 1 puts the client's name and DNI in the header and FACTURA as the
                        ' subheading. Any other TIPO prints FACTURA SIMPLIFICADA and only the
                        ' client's name, both as subheadings.
                        If LNG_TIPO = 1 Then
                            MIS_COSICAS_I.AnadirLineaCabeza("") 'LINEA VACIA
                            MIS_COSICAS_I.AnadirLineaCabeza("CLIENTE: " & DTR_CONSULTA.Item("NOMBRE").ToString)
                            MIS_COSICAS_I.AnadirLineaCabeza("NIF CLIENTE: " & DTR_CONSULTA.Item("DNI").ToString)
                            MIS_COSICAS_I.AnadirLineaSubcabeza("FACTURA: " & DTR_CONSULTA.Item("NUMERO").ToString)
                        Else
                            MIS_COSICAS_I.AnadirLineaSubcabeza("FACTURA SIMPLIFICADA: " & DTR_CONSULTA.Item("NUMERO").ToString)
                            MIS_COSICAS_I.AnadirLineaSubcabeza("CLIENTE: " & DTR_CONSULTA.Item("NOMBRE").ToString)
                        End If
                        MIS_COSICAS_I.AnadirLineaSubcabeza(DTR_CONSULTA.Item("FECHA_C").ToString)
                        DBL_BI = DBL_FILTRO(DTR_CONSULTA.Item("BASE_IMP").ToString)
                        DBL_TOTAL = DBL_FILTRO(DTR_CONSULTA.Item("TOTAL").ToString)
                        STR_FPAGO = DTR_CONSULTA.Item("FPAGO").ToString
                    End While
                    DTR_CONSULTA.Close()

                    ' Lines are added with the same formatting as the other ticket kinds.
                    STR_SQL = "SELECT * FROM CS_REPORT_FACTURAS_LINEAS WHERE ID_FACTURA = " & LID & " AND ID_USUARIO = " & LID_LOGIN
                    DTT_CONSULTA = MY_WS_TICKET.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                    DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                    While DTR_CONSULTA.Read
                        MIS_COSICAS_I.AnadirElemento(STR_FORMATO(DTR_CONSULTA.Item("CANTIDAD").ToString, 7, 2), RemoveDiacritics(STR_FORMATO(DTR_CONSULTA.Item("DESCRIPCION").ToString, 6, 2)), STR_FORMATO(DTR_CONSULTA.Item("PRECIO").ToString, 2, 2))
                    End While
                    DTR_CONSULTA.Close()
                    MIS_COSICAS_I.AnadirTotal("BASE IMPONIBLE", STR_FORMATO(DBL_BI.ToString, 2, 2))

                    ' Same grouping by VAT type as the other invoice variant, but sent through the
                    ' shared proxy.
                    STR_SQL = " SELECT A.IVA, B.DESCRIPCION, SUM(A.TOTAL) AS IMPORTE "
                    STR_SQL = STR_SQL & " FROM CS_FACTURAS_LINEAS A "
                    STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
                    STR_SQL = STR_SQL & " WHERE A.ID_FACTURA = " & LID & " AND A.ID_USUARIO = " & LID_LOGIN
                    STR_SQL = STR_SQL & " GROUP BY A.IVA, B.DESCRIPCION "
                    DTT_CONSULTA = MY_WS_TICKET.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                    DTR_CONSULTA = DTT_CONSULTA.CreateDataReader

                    While DTR_CONSULTA.Read
                        Dim DBL_TEMPORAL As Double = DBL_FILTRO(DTR_CONSULTA.Item("IMPORTE").ToString)
                        Dim LID_IVA As Long = LNG_FILTRO(DTR_CONSULTA.Item("IVA").ToString)
                        Dim DBL_CUANTIA As Double = DBL_SCALAR("SELECT VALOR FROM TBL_AUX_TIPO_IVA WHERE ID = " & LID_IVA)
                        ' Same tax extraction as above: IMPORTE 110 at VALOR 10 gives 110 - 110 /
                        ' 1.1 = 110 - 100 = 10.
                        DBL_TEMPORAL = DBL_TEMPORAL - (DBL_TEMPORAL / (1 + (DBL_CUANTIA / 100)))
                        Select Case GetSetting("ZALVORIO", "GENERAL", "REGION", "")
                            Case "", "ESPAÑA PENINSULA"
                                MIS_COSICAS_I.AnadirTotal("IVA " & STR_FORMATO(DTR_CONSULTA.Item("DESCRIPCION").ToString, 6, 2), STR_FORMATO(DBL_TEMPORAL.ToString, 2, 2))
                            Case "ISLAS CANARIAS"
                                MIS_COSICAS_I.AnadirTotal("IGIC " & STR_FORMATO(DTR_CONSULTA.Item("DESCRIPCION").ToString, 6, 2), STR_FORMATO(DBL_TEMPORAL.ToString, 2, 2))
                        End Select
                    End While
                    DTR_CONSULTA.Close()
                    ' The total and payment method printed here are the values saved from the
                    ' summary query.
                    MIS_COSICAS_I.AnadirTotal("TOTAL", STR_FORMATO(CStr(DBL_TOTAL), 2, 2))
                    MIS_COSICAS_I.AnadirTotal("FORMA DE PAGO", STR_FPAGO)
                    MIS_COSICAS_I.AnadirTotal("ENTREGADO", STR_FORMATO(CStr(DBL_SCALAR("SELECT SUM(COBRADO) FROM TBL_COBROS WHERE ID_FACTURA = " & LID & " AND ID_USUARIO = " & LID_LOGIN)), 2, 2))
                    MIS_COSICAS_I.AnadirTotal("CAMBIO", STR_FORMATO(CStr(DBL_SCALAR("SELECT SUM(CAMBIO) FROM TBL_COBROS WHERE ID_FACTURA = " & LID & " AND ID_USUARIO = " & LID_LOGIN)), 2, 2))
                    MIS_COSICAS_I.AnadeLineaAlPie("--------- GRACIAS POR SU VISITA ---------")

                    'NUEVA FUNCIONALIDAD IMPRIMIR PUNTOS
                    If BLN_PUNTOS And BLN_IMPRIMIR_PUNTOS Then
                        ' Unlike the other variant, the client flag and the invoice's points are
                        ' read inside the copy loop, and only when both global flags are on. The
                        ' 0-point and validity rules are the same.
                        Dim BLN_PUNTOS_L As Boolean = LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES WHERE ID = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "") <> 0
                        Dim LNG_PUNTOS_L As Long = LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES_PUNTOS WHERE ID_FACTURA = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                        If BLN_PUNTOS_L And LNG_PUNTOS_L > 0 Then
                            ' With a validity of 30 days, only unredeemed points dated within the
                            ' last 30 days count toward the total shown.
                            Dim DAT_BASE As Date = DateAdd(DateInterval.Day, LNG_VALIDEZ * -1, Today)
                            Dim LNG_CUENTA_PTO As Long
                            STR_SQL = "SELECT SUM(TOTAL) AS PTO FROM CS_CLIENTES_PUNTOS WHERE CANJEO = 0 AND ID_CLIENTE = " & LID_CLIENTE
                            STR_SQL = STR_SQL & " AND FECHA >= " & SQL_FORMATO(DAT_BASE.ToShortDateString, 1, 2)
                            STR_SQL = STR_SQL & " GROUP BY ID_CLIENTE"
                            LNG_CUENTA_PTO = LNG_SCALAR(STR_SQL, "", "")

                            Dim STR_F_COMPRA As String = STR_SCALAR("SELECT FECHA FROM TBL_CLIENTES_PUNTOS WHERE ID_FACTURA = " & LID, "", "")
                            Dim DAT_F_COMPRA As Date = DateAdd(DateInterval.Day, LNG_VALIDEZ, CDate(STR_F_COMPRA)).ToShortDateString
                            MIS_COSICAS_I.AnadeLineaAlPie("")
                            MIS_COSICAS_I.AnadeLineaAlPie("TIENE " & LNG_CUENTA_PTO & " PUNTOS ACUMULABLES")
                            MIS_COSICAS_I.AnadeLineaAlPie("VALIDOS HASTA EL " & DAT_F_COMPRA)
                            MIS_COSICAS_I.AnadeLineaAlPie("CONSULTE LAS PROMOCIONES DISPONIBLES")
                        End If
                    End If
                    '****************************************************************************************
                    '*************** VENTA CRUZADA ***************************
                    '****************************************************************************************
                    Dim BLN_VC_ACTIVADO As Boolean = False
                    ' The cross-sale block here reuses MY_WS_TICKET instead of creating a proxy.
                    BLN_VC_ACTIVADO = LNG_SCALAR("SELECT VC FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN, "", "") <> 0
                    If BLN_VC_ACTIVADO Then

                        STR_SQL = "SELECT * FROM CS_VENTACRUZADA_IMPRIMIR WHERE ID_FACTURA = " & LID & " AND ID_USUARIO = " & LID_LOGIN
                        DTT_CONSULTA = MY_WS_TICKET.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                        DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                        Dim LID_VC As Long
                        Dim STR_MENSAJE_VC As String
                        While DTR_CONSULTA.Read
                            LID_VC = LNG_FILTRO(DTR_CONSULTA.Item("ID_VC").ToString)
                            STR_MENSAJE_VC = STR_SCALAR("SELECT MENSAJE FROM TBL_MARKETING_VENTACRUZADA WHERE ID = " & LID_VC & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                            If STR_MENSAJE_VC <> "" Then
                                MIS_COSICAS_I.AnadeLineaAlPie("") 'LINEA VACIA
                                Dim MYARRAY As IList = CortarCadenaPorPalabras(STR_MENSAJE_VC, MIS_COSICAS.MaximoCaracter)
                                For Each LINEA As String In MYARRAY
                                    MIS_COSICAS_I.AnadeLineaAlPie(LINEA)
                                Next LINEA
                            End If
                        End While
                        DTR_CONSULTA.Close()
                    End If

                    ' A blank line always follows the cross-sale section, whether or not messages
                    ' were printed.
                    MIS_COSICAS_I.AnadeLineaAlPie("") 'LINEA VACIA
                    '****************************************************************************************
                    '*************** FIN VENTA CRUZADA ***************************
                    '****************************************************************************************
                    Dim STR_LOPD As String = STR_SCALAR("SELECT TEXTOPIE3 FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, "", "")
                    If STR_LOPD <> "" Then
                        Dim MYARRAY As IList = CortarCadenaPorPalabras(STR_LOPD, MIS_COSICAS.MaximoCaracter)
                        For Each LINEA As String In MYARRAY
                            MIS_COSICAS_I.AnadeLineaAlPie(LINEA)
                        Next LINEA
                    End If
                    '****************************************************************************************
                    '****************************************************************************************
                    MIS_COSICAS_I.ImprimeTicket(STR_IMPRESORA)
                    'CORTAR VALE
                    If LNG_FILTRO(STR_CORTAR) = 1 Then RawPrinterHelper.FullCut(STR_IMPRESORA)
                Next
                ' The shared proxy is released once, after all copies are printed.
                MY_WS_TICKET.Dispose()
                MY_WS_TICKET = Nothing
                Exit Sub

            Case "IMPAGO"
                ' With LID 0, BoolImprimirDetalle is turned off and the line and total blocks
                ' below are skipped, leaving only the company header.
                If LID = 0 Then MIS_COSICAS.BoolImprimirDetalle = False
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT DIRECCION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT CODIGO_POSTAL + ' ' + POBLACION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT PROVINCIA FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("TEL: " & STR_SCALAR("SELECT TELEFONO FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("NIF: " & STR_SCALAR("SELECT NIF FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                If LID > 0 Then
                    ' The debt number is padded to 8 digits: 42 prints as 00000042.
                    MIS_COSICAS.AnadirLineaSubcabeza("DEUDA: " & LID.ToString.PadLeft(8, "0"))
                    ' Only non-deleted lines of this debt are listed.
                    STR_SQL = "SELECT * FROM TBL_DEUDAS_LINEAS WHERE ELIMINADO = 0 AND ID_DEUDA = " & LID & " AND ID_USUARIO = " & LID_LOGIN
                    Dim MY_WS As New SoldaVioWs.Services
                    MY_WS.Url = STR_SERVIDOR & "/Services.asmx"

                    Dim DTT_CONSULTA As DataTable
                    Dim DTR_CONSULTA As DataTableReader
                    DTT_CONSULTA = MY_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                    DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                    While DTR_CONSULTA.Read
                        MIS_COSICAS.AnadirElemento(STR_FORMATO(DTR_CONSULTA.Item("CANTIDAD").ToString, 7, 2), RemoveDiacritics(STR_FORMATO(DTR_CONSULTA.Item("DESCRIPCION").ToString, 6, 2)), STR_FORMATO(DTR_CONSULTA.Item("PRECIO").ToString, 2, 2))
                    End While
                    DTR_CONSULTA.Close()
                    MY_WS.Dispose()
                    MY_WS = Nothing
                End If
                If LID > 0 Then
                    ' PAGADO and PENDIENTE pass through DBL_FILTRO before formatting, while
                    ' IMPORTE is read through DBL_SCALAR.
                    MIS_COSICAS.AnadirTotal("PAGADO: ", STR_FORMATO(CStr(DBL_FILTRO(STR_SCALAR("SELECT PAGADO FROM TBL_DEUDAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))), 2, 2))
                    MIS_COSICAS.AnadirTotal("PENDIENTE: ", STR_FORMATO(CStr(DBL_FILTRO(STR_SCALAR("SELECT PENDIENTE FROM TBL_DEUDAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))), 2, 2))
                    MIS_COSICAS.AnadirTotal("TOTAL: ", STR_FORMATO(CStr(DBL_SCALAR("SELECT IMPORTE FROM TBL_DEUDAS WHERE ID  = " & LID & " AND ID_USUARIO = " & LID_LOGIN)), 2, 2))
                End If

            Case "RECIBO"
                ' The receipt's expense row LID may point to a debt through IMPAGO. A value of 0
                ' turns off the detail and skips both the debt lines and the debt totals.
                Dim LID_IMPAGO As Long = LNG_SCALAR("SELECT IMPAGO FROM TBL_GASTOS WHERE ELIMINADO = 0 AND ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                If LID_IMPAGO = 0 Then MIS_COSICAS.BoolImprimirDetalle = False
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT DIRECCION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT CODIGO_POSTAL + ' ' + POBLACION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT PROVINCIA FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("TEL: " & STR_SCALAR("SELECT TELEFONO FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("NIF: " & STR_SCALAR("SELECT NIF FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                ' The receipt's DESCRIPCION is the first subheading, before any debt number.
                MIS_COSICAS.AnadirLineaSubcabeza(STR_SCALAR("SELECT DESCRIPCION FROM CS_REPORT_RECIBOS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                If LID_IMPAGO > 0 Then
                    MIS_COSICAS.AnadirLineaSubcabeza("DEUDA: " & LID_IMPAGO.ToString.PadLeft(8, "0"))
                    STR_SQL = "SELECT * FROM TBL_DEUDAS_LINEAS WHERE ELIMINADO = 0 AND ID_DEUDA = " & LID_IMPAGO & " AND ID_USUARIO = " & LID_LOGIN
                    Dim MY_WS As New SoldaVioWs.Services
                    MY_WS.Url = STR_SERVIDOR & "/Services.asmx"

                    Dim DTT_CONSULTA As DataTable
                    Dim DTR_CONSULTA As DataTableReader
                    DTT_CONSULTA = MY_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                    DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                    While DTR_CONSULTA.Read
                        MIS_COSICAS.AnadirElemento(STR_FORMATO(DTR_CONSULTA.Item("CANTIDAD").ToString, 7, 2), RemoveDiacritics(STR_FORMATO(DTR_CONSULTA.Item("DESCRIPCION").ToString, 6, 2)), STR_FORMATO(DTR_CONSULTA.Item("PRECIO").ToString, 2, 2))
                    End While
                    DTR_CONSULTA.Close()
                    MY_WS.Dispose()
                    MY_WS = Nothing
                End If
                ' A CUENTA, the receipt's own amount, is always printed, whether or not a debt is
                ' linked.
                MIS_COSICAS.AnadirTotal("A CUENTA: ", STR_FORMATO(STR_SCALAR("SELECT IMPORTE FROM CS_REPORT_RECIBOS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""), 2, 2))
                If LID_IMPAGO > 0 Then
                    Dim DBL_PAGADO As Double = DBL_FILTRO(STR_SCALAR("SELECT PAGADO FROM TBL_DEUDAS WHERE ID = " & LID_IMPAGO & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                    ' Each debt figure prints only when it is above 0, so a fully paid debt shows
                    ' no PENDIENTE line.
                    If DBL_PAGADO > 0 Then MIS_COSICAS.AnadirTotal("PAGADO: ", STR_FORMATO(CStr(DBL_PAGADO), 2, 2))
                    Dim DBL_PENDIENTE As Double = DBL_FILTRO(STR_SCALAR("SELECT PENDIENTE FROM TBL_DEUDAS WHERE ID = " & LID_IMPAGO & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                    If DBL_PENDIENTE > 0 Then MIS_COSICAS.AnadirTotal("PENDIENTE: ", STR_FORMATO(CStr(DBL_PENDIENTE), 2, 2))
                    Dim DBL_TOTAL As Double = DBL_SCALAR("SELECT IMPORTE FROM TBL_DEUDAS WHERE ID  = " & LID_IMPAGO & " AND ID_USUARIO = " & LID_LOGIN)
                    If DBL_TOTAL > 0 Then MIS_COSICAS.AnadirTotal("TOTAL: ", STR_FORMATO(CStr(DBL_TOTAL), 2, 2))
                End If
                ' Receipt number, date and payment method follow the amounts. The date is
                ' formatted with STR_FORMATO mode 1.
                MIS_COSICAS.AnadirTotal("RECIBO: ", STR_SCALAR("SELECT NUMERO FROM CS_REPORT_RECIBOS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("FECHA: ", STR_FORMATO(STR_SCALAR("SELECT FECHA FROM CS_REPORT_RECIBOS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""), 1, 2))
                MIS_COSICAS.AnadirTotal("FORMA DE PAGO: ", STR_SCALAR("SELECT FPAGO FROM CS_REPORT_RECIBOS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadeLineaAlPie("--------- GRACIAS POR SU VISITA ---------")
                MIS_COSICAS.AnadeLineaAlPie("")
                Dim STR_PIE2 As String = STR_SCALAR("SELECT TEXTOPIE2 FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, "", "")
                ' TEXTOPIE2 is split to the ticket width and printed under the thanks line and a
                ' blank line.
                Dim MYARRAY As IList = CortarCadenaPorPalabras(STR_PIE2, MIS_COSICAS.MaximoCaracter)
                For Each LINEA As String In MYARRAY
                    MIS_COSICAS.AnadeLineaAlPie(LINEA)
                Next LINEA

            Case "LENTILLAS"
                ' LENTILLAS and OPTOMETRIA print a record card with detail turned off. AnadirTotal
                ' is used for label and value pairs, and an empty pair adds a spacer. Fields
                ' ending _UD are printed under OJO DERECHO and fields ending _UE under OJO
                ' IZQUIERDO.
                MIS_COSICAS.BoolImprimirDetalle = False
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT GERENTE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("NIF: " & STR_SCALAR("SELECT NIF FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT DIRECCION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT CODIGO_POSTAL + ' ' + POBLACION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT PROVINCIA FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("TEL: " & STR_SCALAR("SELECT TELEFONO FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                ' The dotted line separates the company block from the card data.
                MIS_COSICAS.AnadeDottedLine()
                MIS_COSICAS.AnadirLineaCabeza("FICHA DE LENTILLAS")
                MIS_COSICAS.AnadirLineaCabeza("FECHA: " & STR_SCALAR("SELECT FECHA FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("NOMBRE: " & STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("OJO DERECHO", "")
                MIS_COSICAS.AnadirTotal("ESFERA: ", STR_SCALAR("SELECT ESFERA_UD FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("CILINDRO: ", STR_SCALAR("SELECT CILINDRO_UD FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("EJE: ", STR_SCALAR("SELECT EJE_UD FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("RADIO: ", STR_SCALAR("SELECT RADIO_UD FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("DIAMETRO: ", STR_SCALAR("SELECT DIAMETRO_UD FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("ADICION: ", STR_SCALAR("SELECT ADICION_UD FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("A.V.: ", STR_SCALAR("SELECT AV_UD FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("", "")
                MIS_COSICAS.AnadirTotal("OJO IZQUIERDO", "")
                MIS_COSICAS.AnadirTotal("ESFERA: ", STR_SCALAR("SELECT ESFERA_UE FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("CILINDRO: ", STR_SCALAR("SELECT CILINDRO_UE FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("EJE: ", STR_SCALAR("SELECT EJE_UE FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("RADIO: ", STR_SCALAR("SELECT RADIO_UE FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("DIAMETRO: ", STR_SCALAR("SELECT DIAMETRO_UE FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("ADICION: ", STR_SCALAR("SELECT ADICION_UE FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("A.V.: ", STR_SCALAR("SELECT AV_UE FROM CS_REPORT_LENTILLAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))

            Case "OPTOMETRIA"
                ' Same layout as LENTILLAS, with GR_PROPIA added to the header and different
                ' measurement columns for each eye.
                MIS_COSICAS.BoolImprimirDetalle = False
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT GERENTE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("NIF: " & STR_SCALAR("SELECT NIF FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT DIRECCION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT CODIGO_POSTAL + ' ' + POBLACION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT PROVINCIA FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("TEL: " & STR_SCALAR("SELECT TELEFONO FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadeDottedLine()
                MIS_COSICAS.AnadirLineaCabeza("FICHA DE OPTOMETRIA")
                MIS_COSICAS.AnadirLineaCabeza("FECHA: " & STR_SCALAR("SELECT FECHA FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("NOMBRE: " & STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("GRADUACION PROPIA: " & STR_SCALAR("SELECT GR_PROPIA FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("OJO DERECHO", "")
                MIS_COSICAS.AnadirTotal("ESFERA: ", STR_SCALAR("SELECT ESFVLI_UD FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("CILINDRO: ", STR_SCALAR("SELECT CIL_UD FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("EJE: ", STR_SCALAR("SELECT EJE_UD FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("V.CERCA: ", STR_SCALAR("SELECT ESFVP_UD FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("AGUDEZA V.: ", STR_SCALAR("SELECT AV_UD FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("", "")
                MIS_COSICAS.AnadirTotal("OJO IZQUIERDO", "")
                MIS_COSICAS.AnadirTotal("ESFERA: ", STR_SCALAR("SELECT ESFVLI_UE FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("CILINDRO: ", STR_SCALAR("SELECT CIL_UE FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("EJE: ", STR_SCALAR("SELECT EJE_UE FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("V.CERCA: ", STR_SCALAR("SELECT ESFVP_UE FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirTotal("AGUDEZA V.: ", STR_SCALAR("SELECT AV_UE FROM CS_REPORT_OPTOMETRIAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))

            Case "ARQUEO_CAJA"
                ' Cash count ticket. The period and totals come from the user's row in
                ' TMP_FACTURAS_SUBTOTALES, which must already be filled when this runs. The
                ' movements listed come from CS_REPORT_TOTAL_CAJA between those dates, leaving out
                ' SALDO INICIAL.
                MIS_COSICAS.BoolImprimirDetalle = False
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT DIRECCION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT CODIGO_POSTAL + ' ' + POBLACION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT PROVINCIA FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("TEL: " & STR_SCALAR("SELECT TELEFONO FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("NIF: " & STR_SCALAR("SELECT NIF FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("")
                MIS_COSICAS.AnadeDottedLine()
                ' Both dates are formatted with STR_FORMATO mode 1 and then used both as SQL
                ' literals and as printed text.
                Dim STR_FECHA_INICIO As String = STR_FORMATO(STR_SCALAR("SELECT FECHA_INICIO FROM TMP_FACTURAS_SUBTOTALES WHERE ID_USUARIO = " & LID_LOGIN, "", ""), 1, 2)
                Dim STR_FECHA_FIN As String = STR_FORMATO(STR_SCALAR("SELECT FECHA_FIN FROM TMP_FACTURAS_SUBTOTALES WHERE ID_USUARIO = " & LID_LOGIN, "", ""), 1, 2)
                STR_SQL = "SELECT * FROM CS_REPORT_TOTAL_CAJA WHERE ID_USUARIO = " & LID_LOGIN
                STR_SQL = STR_SQL & " AND DESCRIPCION <> 'SALDO INICIAL' AND (FECHA BETWEEN " & SQL_FORMATO(STR_FECHA_INICIO, 1, 2)
                STR_SQL = STR_SQL & " AND " & SQL_FORMATO(STR_FECHA_FIN, 1, 2) & ")"

                Dim MY_WS As New SoldaVioWs.Services
                MY_WS.Url = STR_SERVIDOR & "/Services.asmx"

                Dim DTT_CONSULTA As DataTable
                Dim DTR_CONSULTA As DataTableReader
                DTT_CONSULTA = MY_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                While DTR_CONSULTA.Read
                    ' Each movement prints on one line: the description cut to 20 characters, the
                    ' formatted total, and the currency cut to 8, separated by " - ".
                    MIS_COSICAS.AnadirLineaCabeza(Left(DTR_CONSULTA.Item("DESCRIPCION").ToString, 20) & " - " & STR_FORMATO(DTR_CONSULTA.Item("TOTAL").ToString, 2, 2) & " - " & Left(DTR_CONSULTA.Item("TIPO_MONEDA").ToString, 8))
                End While
                DTR_CONSULTA.Close()

                MIS_COSICAS.AnadirTotal("FECHA INICIO: ", STR_FECHA_INICIO)
                MIS_COSICAS.AnadirTotal("FECHA FINAL: ", STR_FECHA_FIN)

                ' The payment-method totals sit in their own Try, so a failure here still lets
                ' GASTOS, A CUENTA and TOTAL print afterwards.
                Try
                    ' Payment methods are listed in ID order, one total line for each row.
                    STR_SQL = "SELECT * FROM TBL_AUX_FPAGO ORDER BY ID"

                    DTT_CONSULTA = MY_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                    DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                    Dim LNG_FPAGO_ID As Long
                    Dim STR_FPAGO_LITERAL As String
                    While DTR_CONSULTA.Read
                        LNG_FPAGO_ID = LNG_FILTRO(DTR_CONSULTA.Item("ID").ToString)
                        ' Names longer than 8 characters are cut and given a trailing dot:
                        ' TRANSFERENCIA becomes TRANSFER.
                        STR_FPAGO_LITERAL = Left(DTR_CONSULTA.Item("FPAGO").ToString, 8)
                        If DTR_CONSULTA.Item("FPAGO").ToString.Length > 8 Then STR_FPAGO_LITERAL = STR_FPAGO_LITERAL & "."
                        ' IDs 1 to 5 each map to a fixed pair of subtotal columns. SQL builds the
                        ' result as "(first)second", so values 3 and 150 print as (3)150.
                        Select Case LNG_FPAGO_ID
                            Case 1
                                STR_SQL = "SELECT + '(' + CAST(METALICO AS NVARCHAR) + ')' + CAST(TOT_METALICO AS NVARCHAR) FROM TMP_FACTURAS_SUBTOTALES WHERE ID_USUARIO = " & LID_LOGIN
                            Case 2
                                STR_SQL = "SELECT + '(' + CAST(VISAS AS NVARCHAR) + ')' + CAST(TOT_VISAS AS NVARCHAR) FROM TMP_FACTURAS_SUBTOTALES WHERE ID_USUARIO = " & LID_LOGIN
                            Case 3
                                STR_SQL = "SELECT + '(' + CAST(VALE AS NVARCHAR) + ')' + CAST(TOT_VALE AS NVARCHAR) FROM TMP_FACTURAS_SUBTOTALES WHERE ID_USUARIO = " & LID_LOGIN
                            Case 4
                                STR_SQL = "SELECT + '(' + CAST(BANCO AS NVARCHAR) + ')' + CAST(TOT_BANCO AS NVARCHAR) FROM TMP_FACTURAS_SUBTOTALES WHERE ID_USUARIO = " & LID_LOGIN
                            Case 5
                                STR_SQL = "SELECT + '(' + CAST(PAYPAL AS NVARCHAR) + ')' + CAST(TOT_PAYPAL AS NVARCHAR) FROM TMP_FACTURAS_SUBTOTALES WHERE ID_USUARIO = " & LID_LOGIN
                        End Select
                        MIS_COSICAS.AnadirTotal(STR_FPAGO_LITERAL & ": ", STR_SCALAR(STR_SQL, "", ""))
                    End While
                    DTR_CONSULTA.Close()
                    MY_WS.Dispose()
                    MY_WS = Nothing
                Catch ex As Exception
                    ' On failure the proxy is released here as well, since the Dispose inside the
                    ' Try would have been skipped.
                    If MY_WS IsNot Nothing Then
                        MY_WS.Dispose()
                        MY_WS = Nothing
                    End If
                    MsgBox("ERROR AL OBTENER LOS TOTALES POR FORMA DE PAGO: " & ex.Message, MsgBoxStyle.Exclamation)
                End Try
                ' These three figures are formatted as amounts, while the per-method values above
                ' print as the database returns them.
                MIS_COSICAS.AnadirTotal("GASTOS: ", STR_FORMATO(STR_SCALAR("SELECT GASTOS FROM TMP_FACTURAS_SUBTOTALES WHERE ID_USUARIO = " & LID_LOGIN, "", ""), 2, 2))
                MIS_COSICAS.AnadirTotal("A CUENTA: ", STR_FORMATO(STR_SCALAR("SELECT INGRESOS FROM TMP_FACTURAS_SUBTOTALES WHERE ID_USUARIO = " & LID_LOGIN, "", ""), 2, 2))
                MIS_COSICAS.AnadirTotal("TOTAL: ", STR_FORMATO(STR_SCALAR("SELECT TOTAL FROM TMP_FACTURAS_SUBTOTALES WHERE ID_USUARIO = " & LID_LOGIN, "", ""), 2, 2))

            Case "TICKET REGALO"
                ' Gift ticket: the lines carry no price and leave out DESCUENTO lines, followed by
                ' a fixed exchange notice.
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT GERENTE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("NIF: " & STR_SCALAR("SELECT NIF FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT DIRECCION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT CODIGO_POSTAL + ' ' + POBLACION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT PROVINCIA FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("TEL: " & STR_SCALAR("SELECT TELEFONO FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))

                MIS_COSICAS.AnadirLineaSubcabeza("TICKET: " & STR_SCALAR("SELECT NUMERO FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaSubcabeza("CLIENTE: " & STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaSubcabeza(STR_SCALAR("SELECT FECHA + HORA FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))

                ' Lines whose description is DESCUENTO are excluded, so discounts do not show on
                ' the gift ticket.
                STR_SQL = "SELECT * FROM CS_REPORT_FACTURAS_LINEAS WHERE DESCRIPCION <> 'DESCUENTO' AND ID_FACTURA = " & LID & " AND ID_USUARIO = " & LID_LOGIN
                Dim MY_WS As New SoldaVioWs.Services
                MY_WS.Url = STR_SERVIDOR & "/Services.asmx"

                Dim DTT_CONSULTA As DataTable
                Dim DTR_CONSULTA As DataTableReader
                DTT_CONSULTA = MY_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                DTR_CONSULTA = DTT_CONSULTA.CreateDataReader
                While DTR_CONSULTA.Read
                    ' The price argument is an empty string, so no amounts appear on the gift
                    ' ticket.
                    MIS_COSICAS.AnadirElemento(STR_FORMATO(DTR_CONSULTA.Item("CANTIDAD").ToString, 7, 2), STR_FORMATO(DTR_CONSULTA.Item("DESCRIPCION").ToString, 6, 2), "")
                End While
                DTR_CONSULTA.Close()
                MY_WS.Dispose()
                MY_WS = Nothing

                MIS_COSICAS.AnadeLineaAlPie("NO SE ADMITIRAN CAMBIOS PASADOS 15 DIAS")
                MIS_COSICAS.AnadeLineaAlPie("DESDE LA FECHA DE COMPRA. NO SE EFECTUAN")
                MIS_COSICAS.AnadeLineaAlPie("DEVOLUCIONES EN METALICO")
                MIS_COSICAS.AnadeLineaAlPie("--------- GRACIAS POR SU VISITA ---------")

            Case "VALE DE COMPRA"
                ' Purchase voucher for invoice LID, with detail turned off and the amount and
                ' expiry printed in the footer.
                MIS_COSICAS.BoolImprimirDetalle = False
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT DIRECCION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT CODIGO_POSTAL + ' ' + POBLACION FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza(STR_SCALAR("SELECT PROVINCIA FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                MIS_COSICAS.AnadirLineaCabeza("TEL: " & STR_SCALAR("SELECT TELEFONO FROM CS_REPORT_DATOS_CONTROL WHERE ID_USUARIO = " & LID_LOGIN, "", ""))
                Dim STR_CLIENTE_C As String = STR_SCALAR("SELECT NOMBRE FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                Dim LNG_TIPO_CLIENTE As Long = LNG_SCALAR("SELECT CLIENTE FROM TBL_FACTURAS_CABECERAS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                ' When the invoice's CLIENTE id is 1, the user is asked to type the name. Cancel
                ' leaves the name empty.
                If LNG_TIPO_CLIENTE = 1 Then STR_CLIENTE_C = InputBox("ESPECIFIQUE EL NOMBRE DEL CLIENTE")
                MIS_COSICAS.AnadirLineaSubcabeza("CLIENTE: " & STR_CLIENTE_C)
                MIS_COSICAS.AnadirLineaSubcabeza("FECHA DE EMISION: " & STR_SCALAR("SELECT FECHA FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", ""))

                ' ABS makes the amount print as positive: a total of -25 shows as 25.
                Dim DBL_IMPORTE As Double = DBL_SCALAR("SELECT ABS(TOTAL) FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN)
                Dim STR_F_VALE As String = STR_SCALAR("SELECT FECHA FROM CS_REPORT_FACTURAS_RESUMEN WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                ' Expiry is three calendar months after FECHA. DateAdd keeps the day number or
                ' falls back to the month's last day, so 31 January gives 30 April.
                Dim STR_CADUCA As String = DateAdd(DateInterval.Month, 3, CDate(STR_F_VALE)).ToShortDateString

                MIS_COSICAS.AnadeLineaAlPie("VALE POR UN IMPORTE DE " & STR_FORMATO(CStr(DBL_IMPORTE), 2, 2) & " EUROS")
                MIS_COSICAS.AnadeLineaAlPie("CANJEABLES POR PRODUCTOS EN TIENDA")
                MIS_COSICAS.AnadeLineaAlPie("CADUCA 3 MESES DESDE LA FECHA DE EMISION")
                MIS_COSICAS.AnadeLineaAlPie("VALIDO HASTA EL " & STR_CADUCA)
                MIS_COSICAS.AnadeLineaAlPie("")
                MIS_COSICAS.AnadeLineaAlPie("--------- GRACIAS POR SU VISITA ---------")
        End Select

        Try
            ' Shared print for every kind that did not exit earlier. When STR_CORTAR is 1, the
            ' paper is cut after printing. A printing error is shown to the user rather than
            ' thrown.
            MIS_COSICAS.ImprimeTicket(STR_IMPRESORA)
            'CORTAR VALE
            If LNG_FILTRO(STR_CORTAR) = 1 Then RawPrinterHelper.FullCut(STR_IMPRESORA)
        Catch ex As Exception
            MsgBox("NO SE HA PODIDO IMPRIMIR EL TICKET: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Module
