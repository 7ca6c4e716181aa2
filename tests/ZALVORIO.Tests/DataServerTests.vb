' The program's data access (MOD_ACCESO_DATOS: SQL_QUERY, STR_SCALAR, LNG_SCALAR, DBL_SCALAR, LLENAR_GRID,
' LLENAR_COMBO, OBTENER_ID, SQL_ACTUALIZAR_BD) against the data server's stand-in, and the SQL Server
' rules its statements rest on.
Public Class DataServerTests

    ''' <summary>
    ''' Adds one reference for the logged-in user and returns SQL_QUERY's True or False. The code
    ''' goes through SQL_FORMATO mode 6, the price through mode 2, and the description is always
    ''' "PRODUCTO " plus the code. Lookups and the combo test depend on that description.
    ''' </summary>
    Private Shared Function REFERENCIA(ByVal CODIGO As String, ByVal PVP As String, Optional ByVal ELIMINADO As Integer = 0) As Boolean
        Return SQL_QUERY("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, CODIGO, DESCRIPCION, PVP, ELIMINADO, PRINCIPAL) VALUES (" & LID_LOGIN & ", " &
                         SQL_FORMATO(CODIGO, 6) & ", " & SQL_FORMATO("PRODUCTO " & CODIGO, 6) & ", " & SQL_FORMATO(PVP, 2) & ", " & ELIMINADO & ", 1)")
    End Function

    <Fact>
    Public Sub SqlActualizarBd_LlevaUnaBaseVaciaALaVersion()
        TestSession.Login()
        ' The fresh name has "TEST_VACIA_" plus 8 upper-case hex characters of a new GUID, so
        ' SQL_ACTUALIZAR_BD starts from a database no other run has built. STR_SCALAR returns ""
        ' both for no rows and for a failing statement (see the SELEC checks below), so the
        ' assertion holds while TBL_VERSION is still absent.
        STR_BD = "TEST_VACIA_" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Assert.Equal("", STR_SCALAR("SELECT VERSION FROM TBL_VERSION WHERE ID = 1"))

        ' Returns True only once the schema has been built up to STR_VERSION. The next lines read
        ' back the version row and the five seeded payment forms.
        Assert.True(SQL_ACTUALIZAR_BD())

        Assert.Equal(STR_VERSION, STR_SCALAR("SELECT VERSION FROM TBL_VERSION WHERE ID = 1"))
        Assert.Equal(5, LNG_SCALAR("SELECT COUNT(*) FROM TBL_AUX_FPAGO"))
        'LAS TABLAS CON Ñ EN SUS COLUMNAS (CONTRASEÑA, AÑO) Y LA VISTA QUE LAS LEE
        Assert.Equal("0", STR_SCALAR("SELECT COUNT(*) FROM CS_LOGIN"))
        ' STR_SCALAR gives the count as the text "0", while LNG_SCALAR gives the number 0.
        Assert.Equal(0, LNG_SCALAR("SELECT COUNT(*) FROM CS_REFERENCIAS WHERE ID_USUARIO = " & LID_LOGIN))
    End Sub

    <Fact>
    Public Sub SqlQuery_Y_ObtenerId_PredicenElIdDeLaFilaNueva()
        TestSession.Login()
        'LA REFERENCIA 1 ES LA PLANTILLA DE LAS CUENTAS NUEVAS
        Assert.Equal(2, OBTENER_ID("TBL_REFERENCIAS", "ID"))
        Assert.True(REFERENCIA("0000007", "10"))
        ' IDs 2 and 3 now exist beside template 1, so OBTENER_ID on ID gives MAX(ID)+1 = 4. For
        ' CODIGO, "A1" is not numeric and is skipped, and "0000007" counts as 7, which gives 8.
        Assert.True(REFERENCIA("A1", "10"))
        Assert.Equal(4, OBTENER_ID("TBL_REFERENCIAS", "ID"))
        Assert.Equal(3, LNG_SCALAR("SELECT MAX(ID) FROM TBL_REFERENCIAS"))
        'OTRO CAMPO: EL MAYOR CODIGO NUMERICO + 1 (ISNUMERIC, CAST AS NUMERIC)
        Assert.Equal(8, OBTENER_ID("TBL_REFERENCIAS", "CODIGO"))
    End Sub

    <Fact>
    Public Sub Escalares_DevuelvenLosValoresComoLosLeeElPrograma()
        TestSession.Login()
        ' The price is written with a decimal comma: STR_SCALAR reads it back as "12,5" and
        ' DBL_SCALAR as 12.5.
        REFERENCIA("1", "12,5")
        ' SQL_FORMATO mode 1 reads "31/12/2016" day first. ELIMINADO 1 is read back below as -1.
        SQL_QUERY("INSERT INTO TBL_DIETARIO (ID_USUARIO, FECHA, HORA, ELIMINADO) VALUES (" & LID_LOGIN & ", " & SQL_FORMATO("31/12/2016", 1) & ", " & SQL_FORMATO("09:30", 5) & ", 1)")

        Assert.Equal("12,5", STR_SCALAR("SELECT PVP FROM TBL_REFERENCIAS WHERE CODIGO = '1'"))
        Assert.Equal(12.5, DBL_SCALAR("SELECT PVP FROM TBL_REFERENCIAS WHERE CODIGO = '1'"))
        Assert.Equal(#12/31/2016#, CDate(STR_SCALAR("SELECT FECHA FROM TBL_DIETARIO")))
        ' REFERENCIA never sets this bit column, and STR_SCALAR returns it as Boolean text
        ' ("False"), not "0".
        Assert.Equal("False", STR_SCALAR("SELECT PRODUCTO FROM TBL_REFERENCIAS"))
        ' LNG_SCALAR turns a true bit into CLng(True), which is -1 in Visual Basic, not 1.
        Assert.Equal(-1, LNG_SCALAR("SELECT ELIMINADO FROM TBL_DIETARIO"))
        'SIN FILAS: "", 0 Y 0
        Assert.Equal("", STR_SCALAR("SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = 99"))
        Assert.Equal(0, LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE ID = 99"))
        ' With no rows all three return their empty value. Only DBL_SCALAR differs on a failing
        ' statement (-1.0 at the end), so only it can tell a failure from no rows.
        Assert.Equal(0.0, DBL_SCALAR("SELECT PVP FROM TBL_REFERENCIAS WHERE ID = 99"))
    End Sub

    <Fact>
    Public Sub LlenarGrid_Y_LlenarCombo_RecibenLasColumnasConSuTipo()
        TestSession.Login()
        REFERENCIA("1", "12,5")
        REFERENCIA("2", "3", 1)
        Ui.Run(Sub()
                   Using F As New Form, GRID As New DataGridView, COMBO As New ComboBox
                       F.Controls.Add(GRID)
                       F.Controls.Add(COMBO)
                       ' The grid and combo sit on a shown form so their data binding is live.
                       ' Without a binding context the grid makes no columns and the combo has no
                       ' items.
                       F.Show()
                       ' The count is the number of rows loaded. Both of this user's references
                       ' are included, the deleted one as well, because the query does not filter
                       ' ELIMINADO.
                       Assert.Equal(2, LLENAR_GRID(GRID, "SELECT ID, CODIGO, PVP, ELIMINADO FROM TBL_REFERENCIAS WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY ID"))
                       Dim DT As DataTable = GRID.DataSource
                       Assert.Equal(GetType(Decimal), DT.Columns("PVP").DataType)
                       Assert.Equal(GetType(Boolean), DT.Columns("ELIMINADO").DataType)
                       Assert.Equal("C2", GRID.Columns("PVP").DefaultCellStyle.Format)
                       Assert.False(GRID.Columns("ID").Visible)
                       ' Only reference "1", inserted with ELIMINADO 0, matches. LLENAR_COMBO's
                       ' filter below leaves that same row.
                       Assert.Single(DT.Select("Eliminado = 0"))

                       LLENAR_COMBO(COMBO, "SELECT ID, DESCRIPCION FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN, "DESCRIPCION", "ID")
                       Assert.Equal(1, COMBO.Items.Count)
                       Assert.Equal(New String() {"PRODUCTO 1"}, CType(COMBO.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(R) CStr(R("DESCRIPCION"))).ToArray)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub DbDatatable_DevuelveLaTablaConFechasYDecimales()
        TestSession.Login()
        REFERENCIA("1", "12,5")
        ' The web service proxy is aimed at STR_SERVIDOR. DB_DATATABLE takes the SQL, the session
        ' token and the database name.
        Dim WS As New ZALVORIO.SoldaVioWs.Services With {.Url = STR_SERVIDOR & "/Services.asmx"}
        Dim DT As DataTable = WS.DB_DATATABLE("SELECT ID, PVP, CURRENT_TIMESTAMP AS AHORA FROM TBL_REFERENCIAS WHERE ID_USUARIO = " & LID_LOGIN, STR_TOKEN, STR_BD)
        ' PVP crosses the service as a Decimal, so it is compared with 12.5D, not a Double.
        Assert.Equal(12.5D, DT.Rows(0)("PVP"))
        ' CURRENT_TIMESTAMP is expected within two minutes of the local clock, allowing for run
        ' time.
        Assert.True(Math.Abs((CDate(DT.Rows(0)("AHORA")) - Now).TotalMinutes) < 2)
    End Sub

    <Fact>
    Public Sub Top_Isnull_Y_Concatenacion()
        TestSession.Login()
        REFERENCIA("1", "1")
        REFERENCIA("2", "2")
        ' The user's references got IDs 2 and 3, so the newest is 3.
        Assert.Equal(3, LNG_SCALAR("SELECT TOP 1 ID FROM TBL_REFERENCIAS WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY ID DESC"))
        ' MAX over a customer table with no rows is NULL, and ISNULL turns it into 0.
        Assert.Equal(0, LNG_SCALAR("SELECT ISNULL(MAX(ID), 0) FROM TBL_CLIENTES WHERE ID_USUARIO = " & LID_LOGIN))
        ' For ID 3, '00000000' + '3' is '000000003', and RIGHT keeps 8 characters, '00000003'.
        ' With 'R' and the description of the second reference, that gives R00000003 - PRODUCTO 2.
        Assert.Equal("R00000003 - PRODUCTO 2", STR_SCALAR("SELECT 'R' + RIGHT('00000000' + CAST(ID AS NVARCHAR), 8) + ' - ' + DESCRIPCION FROM TBL_REFERENCIAS WHERE ID = 3"))
        ' PVP 2 plus 1 gives 3.
        Assert.Equal(3, LNG_SCALAR("SELECT ISNULL(PVP, 0) + 1 FROM TBL_REFERENCIAS WHERE ID = 3"))
        'LOS TEXTOS SE COMPARAN SIN DISTINGUIR MAYUSCULAS, TAMBIEN LA Ñ
        Assert.Equal(1, LNG_SCALAR("SELECT COUNT(*) FROM TBL_REFERENCIAS WHERE DESCRIPCION = 'producto 1'"))
        ' 'PEÑA' must match LIKE '%ña%', so the case-insensitive comparison has to cover Ñ as well
        ' as plain letters.
        SQL_QUERY("UPDATE TBL_REFERENCIAS SET MARCA = 'PEÑA' WHERE ID = 1")
        Assert.Equal(1, LNG_SCALAR("SELECT COUNT(*) FROM TBL_REFERENCIAS WHERE MARCA LIKE '%ña%'"))
    End Sub

    <Fact>
    Public Sub Fechas_Estilos101Y114()
        TestSession.Login()
        ' Mode 1 formats the date (day first) and mode 5 the time. Both strings are reused in the
        ' WHERE clauses below.
        Dim FECHA As String = SQL_FORMATO("05/03/2016", 1), HORA As String = SQL_FORMATO("09:30", 5)
        SQL_QUERY("INSERT INTO TBL_DIETARIO (ID_USUARIO, FECHA, HORA, ELIMINADO) VALUES (" & LID_LOGIN & ", " & FECHA & ", " & HORA & ", 0)")
        ' The second row stores a bare '10:15' literal. The next lookup shows SQL_FORMATO("10:15",
        ' 5) matches it.
        SQL_QUERY("INSERT INTO TBL_DIETARIO (ID_USUARIO, FECHA, HORA, ELIMINADO) VALUES (" & LID_LOGIN & ", " & FECHA & ", '10:15', 0)")

        Assert.Equal(1, LNG_SCALAR("SELECT ID FROM CS_DIETARIO_RESERVAS WHERE FECHA = " & FECHA & " AND HORA = " & HORA))
        Assert.Equal(2, LNG_SCALAR("SELECT ID FROM TBL_DIETARIO WHERE HORA = " & SQL_FORMATO("10:15", 5)))
        ' Adding the date and time columns gives one datetime. #3/5/2016# is month first in Visual
        ' Basic, so it confirms "05/03/2016" was stored as 5 March.
        Assert.Equal(#3/5/2016 9:30:00 AM#, CDate(STR_SCALAR("SELECT FECHA + HORA FROM TBL_DIETARIO WHERE ID = 1")))
        ' 5 March 2016 was a Saturday. DATEPART(dw) gives 6 for it only when the week starts on
        ' Monday.
        Assert.Equal("3/5/2016/6", STR_SCALAR("SELECT CAST(MONTH(FECHA) AS NVARCHAR) + '/' + CAST(DAY(FECHA) AS NVARCHAR) + '/' + CAST(YEAR(FECHA) AS NVARCHAR) + '/' + CAST(DATEPART(dw, FECHA) AS NVARCHAR) FROM TBL_DIETARIO WHERE ID = 1"))
        ' YEAR(FECHA) is compared with the text '2015' and '2016', relying on implicit conversion.
        ' The DATEDIFF part holds once the run is more than 365 days after the stored day.
        Assert.Equal(1, LNG_SCALAR("SELECT COUNT(*) FROM TBL_DIETARIO WHERE ID = 1 AND YEAR(FECHA) BETWEEN '2015' AND '2016' AND DATEDIFF(dd, FECHA, CURRENT_TIMESTAMP) > 365"))
    End Sub

    <Fact>
    Public Sub VariasSentencias_UpdateFrom_Y_SentenciaErronea()
        TestSession.Login()
        ' Two statements in one call, each ending in ';', both run and SQL_QUERY returns True.
        Assert.True(SQL_QUERY("INSERT INTO TBL_VENCIMIENTOS_CABECERAS (ID_USUARIO, NUMERO, ELIMINADO) VALUES (" & LID_LOGIN & ", '1', 0); " &
                              "INSERT INTO TBL_VENCIMIENTOS_CABECERAS (ID_USUARIO, NUMERO, ELIMINADO) VALUES (" & LID_LOGIN & ", '2', 0);"))
        Assert.Equal(2, LNG_SCALAR("SELECT COUNT(*) FROM TBL_VENCIMIENTOS_CABECERAS"))
        Assert.True(SQL_QUERY("UPDATE A SET A.ASIENTO = 7 FROM TBL_VENCIMIENTOS_CABECERAS A WHERE A.ID_USUARIO = " & LID_LOGIN & " AND A.ID = 2"))
        ' Row 1 has no ASIENTO and row 2 has 7, so ISNULL gives 0 + 7.
        Assert.Equal(7, LNG_SCALAR("SELECT SUM(ISNULL(ASIENTO, 0)) FROM TBL_VENCIMIENTOS_CABECERAS"))

        ' A statement against a missing table returns False and does not throw.
        Assert.False(SQL_QUERY("UPDATE TBL_NO_EXISTE SET A = 1"))
        Assert.Equal("", STR_SCALAR("SELEC 1"))
        Assert.Equal(0, LNG_SCALAR("SELEC 1"))
        Assert.Equal(-1.0, DBL_SCALAR("SELEC 1"))
    End Sub

End Class
