' STAND-IN (stubs/DataServer): one SQLite file per database name (STR_BD) in the data folder. The login
' database ERP_SOLDAVIO is created on first use from the program's schema (src/QueriesSQL.sql, the same
' file SQL_ACTUALIZAR_BD sends) plus seed.sql (the demo account, its licence expired). Any other name
' starts as an empty file, which the program's own SQL_ACTUALIZAR_BD brings up to date at login.
Imports Mono.Data.Sqlite

Module BASE_DATOS

    Public CARPETA As String = "datos"
    Public ReadOnly CERROJO As New Object
    Private ReadOnly CONEXIONES As New Dictionary(Of String, SqliteConnection)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly FECHA_ISO As New Regex("^\d{4}-\d{2}-\d{2}( \d{2}:\d{2}(:\d{2}(\.\d+)?)?)?$")

    Private Function CONEXION(ByVal BD As String) As SqliteConnection
        If Not Regex.IsMatch(BD, "^\w+$") Then Throw New ArgumentException("Nombre de base de datos no valido: " & BD)
        Dim C As SqliteConnection = Nothing
        If CONEXIONES.TryGetValue(BD, C) Then Return C
        Dim RUTA As String = Path.Combine(CARPETA, BD.ToUpperInvariant & ".db")
        Dim NUEVA As Boolean = Not File.Exists(RUTA)
        C = New SqliteConnection("Data Source=" & RUTA)
        C.Open()
        CONEXIONES(BD) = C
        Using CMD As New SqliteCommand("PRAGMA journal_mode = WAL; PRAGMA synchronous = OFF", C)
            CMD.ExecuteNonQuery()
        End Using
        If NUEVA AndAlso BD.ToUpperInvariant = "ERP_SOLDAVIO" Then
            EJECUTAR_FICHERO(C, "QueriesSQL.sql")
            EJECUTAR_FICHERO(C, "seed.sql")
        End If
        Return C
    End Function

    'LEE EL FICHERO COMO SQL_ACTUALIZAR_BD: SIN LAS LINEAS CON --, POR BLOQUES TERMINADOS EN GO
    Private Sub EJECUTAR_FICHERO(ByVal C As SqliteConnection, ByVal RECURSO As String)
        Dim BLOQUE As New StringBuilder
        Using R As New StreamReader(GetType(BASE_DATOS).Assembly.GetManifestResourceStream(RECURSO), Encoding.UTF8)
            Do While Not R.EndOfStream
                Dim LINEA As String = R.ReadLine
                If LINEA.Trim = "GO" Then
                    Try
                        EJECUTAR(C, BLOQUE.ToString)
                    Catch ex As Exception
                        Console.Error.WriteLine("{0}: {1}{2}{3}", RECURSO, ex.Message, vbLf, BLOQUE)
                    End Try
                    BLOQUE.Clear()
                ElseIf Not LINEA.Contains("--") Then
                    BLOQUE.AppendLine(LINEA)
                End If
            Loop
        End Using
    End Sub

    Private Function EJECUTAR(ByVal C As SqliteConnection, ByVal SQL As String) As Integer
        Using CMD As New SqliteCommand(REESCRIBIR(SQL), C)
            Return CMD.ExecuteNonQuery()
        End Using
    End Function

    Public Sub SQL_QUERY(ByVal BD As String, ByVal SQL As String)
        SyncLock CERROJO
            EJECUTAR(CONEXION(BD), SQL)
        End SyncLock
    End Sub

    'EL RESULTADO COMO LO DEVOLVERIA SQL SERVER: BIT -> Boolean, MONEY/DECIMAL -> Decimal, DATETIME -> DateTime,
    'INT -> Int32; LAS EXPRESIONES TOMAN EL TIPO DE SUS VALORES (LAS FECHAS EN TEXTO ISO VUELVEN A SER DateTime)
    Public Function CONSULTAR(ByVal BD As String, ByVal SQL As String) As DataTable
        SyncLock CERROJO
            Using CMD As New SqliteCommand(REESCRIBIR(SQL), CONEXION(BD))
                Using R As SqliteDataReader = CMD.ExecuteReader()
                    Dim N As Integer = R.FieldCount
                    Dim TIPOS(N - 1) As Type
                    For I As Integer = 0 To N - 1
                        If R.GetDataTypeName(I) <> "" Then TIPOS(I) = R.GetFieldType(I)
                    Next
                    Dim FILAS As New List(Of Object())
                    Do While R.Read
                        Dim V(N - 1) As Object
                        For I As Integer = 0 To N - 1
                            Try
                                V(I) = R.GetValue(I)
                            Catch ex As FormatException
                                V(I) = DBNull.Value
                            End Try
                        Next
                        FILAS.Add(V)
                    Loop
                    Dim DT As New DataTable("Table")
                    For I As Integer = 0 To N - 1
                        If TIPOS(I) Is Nothing Then TIPOS(I) = TIPO_DE_VALORES(FILAS, I)
                        'LOS ENTEROS QUE NO SON BIGINT (INT, IDENTITY, 0 AS ID, COUNT) SON Int32 COMO EN SQL SERVER
                        Dim J As Integer = I
                        If TIPOS(I) Is GetType(Long) AndAlso R.GetDataTypeName(I).ToUpper <> "BIGINT" AndAlso FILAS.TrueForAll(Function(F) TypeOf F(J) Is DBNull OrElse Math.Abs(Convert.ToDouble(F(J))) <= Integer.MaxValue) Then TIPOS(I) = GetType(Integer)
                        Dim NOMBRE As String = R.GetName(I), K As Integer = 0
                        Do While DT.Columns.Contains(If(K = 0, NOMBRE, NOMBRE & K))
                            K += 1
                        Loop
                        DT.Columns.Add(If(K = 0, NOMBRE, NOMBRE & K), TIPOS(I))
                    Next
                    For Each V As Object() In FILAS
                        For I As Integer = 0 To N - 1
                            If Not TypeOf V(I) Is DBNull AndAlso V(I).GetType IsNot TIPOS(I) Then
                                V(I) = If(TIPOS(I) Is GetType(DateTime), CObj(LEER_FECHA(V(I)).Value), Convert.ChangeType(V(I), TIPOS(I), CultureInfo.InvariantCulture))
                            End If
                        Next
                        DT.Rows.Add(V)
                    Next
                    Return DT
                End Using
            End Using
        End SyncLock
    End Function

    Private Function TIPO_DE_VALORES(ByVal FILAS As List(Of Object()), ByVal I As Integer) As Type
        Dim T As Type = Nothing
        For Each V As Object() In FILAS
            Dim X As Object = V(I)
            If TypeOf X Is DBNull Then Continue For
            Dim TX As Type = If(TypeOf X Is String AndAlso FECHA_ISO.IsMatch(CStr(X)), GetType(DateTime), X.GetType)
            If T Is Nothing OrElse T Is TX Then
                T = TX
            ElseIf (T Is GetType(Long) OrElse T Is GetType(Double)) AndAlso (TX Is GetType(Long) OrElse TX Is GetType(Double)) Then
                T = GetType(Double)
            Else
                T = GetType(String)
            End If
        Next
        Return If(T, GetType(String))
    End Function

    'PRIMERA COLUMNA DE LA PRIMERA FILA, O Nothing
    Public Function ESCALAR(ByVal BD As String, ByVal SQL As String) As Object
        Dim DT As DataTable = CONSULTAR(BD, SQL)
        If DT.Rows.Count = 0 OrElse DT.Columns.Count = 0 OrElse TypeOf DT.Rows(0)(0) Is DBNull Then Return Nothing
        Return DT.Rows(0)(0)
    End Function

End Module
