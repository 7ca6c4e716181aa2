' STAND-IN (stubs/DataServer): turns the SQL Server text that the program sends into SQLite's dialect.
' One pass of textual rules per statement, with the string literals set aside first; the functions
' SQLite lacks (YEAR, DATEADD, ISNUMERIC...) are registered from FUNCIONES.vb. Not a SQL parser.
Module REESCRITURA

    Private Const OPC As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    Private ReadOnly FUNCIONES_TEXTO As String() = {"DERECHA", "LTRIM", "RTRIM", "UPPER", "LOWER"}

    Public Function REESCRIBIR(ByVal SQL As String) As String
        Dim LIT As New List(Of String)
        Dim TEXTO As String = APARTAR_LITERALES(SQL, LIT)
        Dim SENTENCIAS As New List(Of String)
        'T-SQL SEPARA LAS SENTENCIAS CON ; O CON UN SALTO DE LINEA ANTES DE LA SIGUIENTE
        For Each S As String In Regex.Split(TEXTO, ";|\r?\n(?=\s*(?:INSERT|UPDATE|DELETE|CREATE|ALTER|DROP)\b)", OPC)
            ' A statement is split off only at a semicolon or at a new line starting with INSERT,
            ' UPDATE, DELETE, CREATE, ALTER or DROP. So a SELECT on its own line with no semicolon
            ' stays joined to the statement before it, while SQL Server accepts it as a separate
            ' statement.
            If S.Trim <> "" Then SENTENCIAS.Add(REESCRIBIR_SENTENCIA(S.Trim, LIT))
        Next
        TEXTO = String.Join(";" & vbLf, SENTENCIAS)
        Return Regex.Replace(TEXTO, "\x01(\d+)\x02", Function(M) LIT(CInt(M.Groups(1).Value)))
    End Function

    'CAMBIA CADA 'TEXTO' POR \x01N\x02 Y LO GUARDA EN LIT(N)
    Private Function APARTAR_LITERALES(ByVal SQL As String, ByVal LIT As List(Of String)) As String
        Dim SB As New StringBuilder
        Dim I As Integer = 0
        Do While I < SQL.Length
            If SQL(I) = "'"c Then
                Dim J As Integer = I + 1
                Do While J < SQL.Length
                    If SQL(J) = "'"c Then
                        If J + 1 < SQL.Length AndAlso SQL(J + 1) = "'"c Then
                            J += 2
                            Continue Do
                        End If
                        Exit Do
                    End If
                    J += 1
                Loop
                LIT.Add(SQL.Substring(I, Math.Min(J, SQL.Length - 1) - I + 1))
                SB.Append(ChrW(1)).Append(LIT.Count - 1).Append(ChrW(2))
                I = J + 1
            Else
                SB.Append(SQL(I))
                I += 1
            End If
        Loop
        Return SB.ToString
    End Function

    Private Function REESCRIBIR_SENTENCIA(ByVal S As String, ByVal LIT As List(Of String)) As String
        If Regex.IsMatch(S, "^(CREATE|ALTER)\s+TABLE\b", OPC) Then
            ' The seed and increment are dropped, because SQLite's AUTOINCREMENT counts from 1 by
            ' 1. So IDENTITY(100, 5) gives 1, 2, 3 here, but 100, 105, 110 on SQL Server.
            S = Regex.Replace(S, "\bINT(EGER)?\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)(\s+NOT\s+NULL)?(\s+PRIMARY\s+KEY)?", "INTEGER PRIMARY KEY AUTOINCREMENT", OPC)
            ' Every declared collation is removed, and each text column then gets ES_CI. So a
            ' column that is case-sensitive on SQL Server compares without case here.
            S = Regex.Replace(S, "\s+COLLATE\s+\w+", "", OPC)
            S = Regex.Replace(S, "\(\s*MAX\s*\)", "", OPC)
            'LOS TEXTOS SE COMPARAN SIN DISTINGUIR MAYUSCULAS, COMO LA INTERCALACION MODERN_SPANISH_CI_AS
            S = Regex.Replace(S, "\b(N?VARCHAR|N?CHAR|N?TEXT)\b(\s*\(\s*\d+\s*\))?", "$1$2 COLLATE ES_CI", OPC)
        End If

        'IDENT_CURRENT('DBO.T'): LA ULTIMA IDENTIDAD DADA EN T, O LA SEMILLA (1) SI NO SE HA DADO NINGUNA
        S = Regex.Replace(S, "\bIDENT_CURRENT\s*\(\s*\x01(\d+)\x02\s*\)",
                          Function(M) "(SELECT IFNULL(MAX(seq), 1) FROM sqlite_sequence WHERE name = " &
                              Regex.Replace(LIT(CInt(M.Groups(1).Value)), "^'DBO\.", "'", OPC) & " COLLATE NOCASE)", OPC)
        S = Regex.Replace(S, "\bDBO\.", "", OPC)
        S = Regex.Replace(S, "\bISNULL\s*\(", "IFNULL(", OPC)
        S = Regex.Replace(S, "\bRIGHT\s*\(", "DERECHA(", OPC)
        S = Regex.Replace(S, "\bCONVERT\s*\(\s*(\w+)\s*,", "CONVERTIR('$1',", OPC)
        S = Regex.Replace(S, "\bCAST\s*\(\s*(\x01\d+\x02)\s+AS\s+(SMALL)?DATETIME\s*\)", "CONVERTIR('DATETIME', $1)", OPC)
        S = Regex.Replace(S, "\bCURRENT_TIMESTAMP\b", "DATETIME('now', 'localtime')", OPC)
        S = Regex.Replace(S, "\b(DATEADD|DATEDIFF|DATEPART)\s*\(\s*(\w+)\s*,", "$1('$2',", OPC)
        S = Regex.Replace(S, "\b((?:\w+\.)?FECHA)\s*\+\s*((?:\w+\.)?HORA)\b", "FECHA_HORA($1, $2)", OPC)

        'SELECT TOP N / DELETE TOP (N): LIMIT N AL FINAL
        Dim M_TOP As Match = Regex.Match(S, "^((?:SELECT\s+(?:DISTINCT\s+)?)|(?:DELETE\s+))TOP\s*\(?\s*(\d+)\s*\)?\s*", OPC)
        If M_TOP.Success Then
            S = M_TOP.Groups(1).Value & S.Substring(M_TOP.Length) & " LIMIT " & M_TOP.Groups(2).Value
        End If

        'YEAR(X) = '1990': EL AÑO SE COMPARA COMO NUMERO, COMO HACE SQL SERVER
        S = Regex.Replace(S, "(\bYEAR\s*\([^()]*\)\s*(?:=|<>|<=|>=|<|>|BETWEEN)\s*)\x01(\d+)\x02(\s+AND\s+)?(?:\x01(\d+)\x02)?",
                          Function(M) M.Groups(1).Value & NUMERO_O_LITERAL(LIT, M.Groups(2).Value) & M.Groups(3).Value &
                              If(M.Groups(4).Success, NUMERO_O_LITERAL(LIT, M.Groups(4).Value), ""), OPC)

        'UNA HORA 'HH:MM' ESCRITA EN UNA COLUMNA DATETIME ES EL 1900-01-01 A ESA HORA (TBL_DIETARIO_HORAS GUARDA TEXTO)
        If S.IndexOf("TBL_DIETARIO_HORAS", StringComparison.OrdinalIgnoreCase) < 0 Then
            ' Every 'H:MM' or 'H:MM:SS' literal in the statement becomes a 1900-01-01 date-time,
            ' whatever column or function it meets. SQL Server converts it only where a datetime
            ' is expected, so here a text column outside TBL_DIETARIO_HORAS also receives the
            ' date.
            For Each M As Match In Regex.Matches(S, "\x01(\d+)\x02")
                Dim N As Integer = CInt(M.Groups(1).Value)
                Dim H As Match = Regex.Match(LIT(N), "^'\s*(\d{1,2}):(\d{2})(?::(\d{2}))?\s*'$")
                If H.Success Then
                    LIT(N) = String.Format("'1900-01-01 {0:00}:{1}:{2}'", CInt(H.Groups(1).Value), H.Groups(2).Value, If(H.Groups(3).Success, H.Groups(3).Value, "00"))
                End If
            Next
        End If

        S = UPDATE_FROM(S)
        Return CONCATENAR(S)
    End Function

    Private Function NUMERO_O_LITERAL(ByVal LIT As List(Of String), ByVal N As String) As String
        Dim T As String = LIT(CInt(N)).Trim("'"c).Trim
        If Regex.IsMatch(T, "^\d+$") Then Return T
        Return ChrW(1) & N & ChrW(2)
    End Function

    'UPDATE A SET A.X = ... FROM T A [LEFT|INNER] JOIN (...) B ON C [WHERE W]  =>  UPDATE T AS A SET X = ... FROM (...) AS B WHERE C [AND (W)]
    Private Function UPDATE_FROM(ByVal S As String) As String
        Dim M As Match = Regex.Match(S, "^UPDATE\s+(\w+)\s+SET\s+(.+?)\s+FROM\s+(\w+)\s+(?:AS\s+)?(\w+)\b\s*(.*)$", OPC)
        If Not M.Success OrElse Not M.Groups(1).Value.Equals(M.Groups(4).Value, StringComparison.OrdinalIgnoreCase) Then Return S
        Dim ALIAS_T As String = M.Groups(1).Value
        Dim SETS As String = Regex.Replace(M.Groups(2).Value, "(^|,)\s*" & ALIAS_T & "\.(\w+)\s*=", "$1 $2 =", OPC)
        Dim RESTO As String = M.Groups(5).Value
        Dim J As Match = Regex.Match(RESTO, "^(?:LEFT\s+(?:OUTER\s+)?|INNER\s+)?JOIN\s+", OPC)
        If J.Success Then
            Dim POS As Integer = J.Length
            Dim ORIGEN As String
            If RESTO(POS) = "("c Then
                Dim FIN As Integer = CIERRE(RESTO, POS)
                ORIGEN = RESTO.Substring(POS, FIN - POS + 1)
                POS = FIN + 1
            Else
                ORIGEN = Regex.Match(RESTO.Substring(POS), "^\w+").Value
                POS += ORIGEN.Length
            End If
            Dim A As Match = Regex.Match(RESTO.Substring(POS), "^\s*(?:AS\s+)?(\w+)\s+ON\s+", OPC)
            Dim CONDICION As String = RESTO.Substring(POS + A.Length)
            Dim DONDE As String = ""
            Dim W As Integer = PALABRA_FUERA_DE_PARENTESIS(CONDICION, "WHERE")
            If W >= 0 Then
                DONDE = " AND (" & CONDICION.Substring(W + 5).Trim & ")"
                CONDICION = CONDICION.Substring(0, W)
            End If
            RESTO = "FROM " & ORIGEN & " AS " & A.Groups(1).Value & " WHERE " & CONDICION.Trim & DONDE
        End If
        Return "UPDATE " & M.Groups(3).Value & " AS " & ALIAS_T & " SET " & SETS.Trim & " " & RESTO
    End Function

    Private Function CIERRE(ByVal S As String, ByVal ABRE As Integer) As Integer
        Dim NIVEL As Integer = 0
        For I As Integer = ABRE To S.Length - 1
            If S(I) = "("c Then NIVEL += 1
            If S(I) = ")"c Then
                NIVEL -= 1
                If NIVEL = 0 Then Return I
            End If
        Next
        Return S.Length - 1
    End Function

    Private Function APERTURA(ByVal S As String, ByVal CIERRA As Integer) As Integer
        Dim NIVEL As Integer = 0
        For I As Integer = CIERRA To 0 Step -1
            If S(I) = ")"c Then NIVEL += 1
            If S(I) = "("c Then
                NIVEL -= 1
                If NIVEL = 0 Then Return I
            End If
        Next
        Return 0
    End Function

    Private Function PALABRA_FUERA_DE_PARENTESIS(ByVal S As String, ByVal PALABRA As String) As Integer
        Dim NIVEL As Integer = 0
        For I As Integer = 0 To S.Length - 1
            If S(I) = "("c Then NIVEL += 1
            If S(I) = ")"c Then NIVEL -= 1
            If NIVEL = 0 AndAlso Regex.IsMatch(S.Substring(I), "^\b" & PALABRA & "\b", OPC) AndAlso (I = 0 OrElse Not Char.IsLetterOrDigit(S(I - 1))) Then Return I
        Next
        Return -1
    End Function

    'EL + ENTRE TEXTOS ES || EN SQLITE: CUANDO UN LADO ES UN 'LITERAL', UN CAST(... AS NVARCHAR) O RIGHT(DERECHA)/LTRIM/RTRIM/UPPER(...)
    Private Function CONCATENAR(ByVal S As String) As String
        Dim SB As New StringBuilder(S)
        For I As Integer = S.Length - 1 To 0 Step -1
            If S(I) <> "+"c Then Continue For
            Dim ANTES As String = S.Substring(0, I).TrimEnd
            Dim DESPUES As String = S.Substring(I + 1).TrimStart
            If ANTES = "" OrElse Regex.IsMatch(ANTES, "(\bSELECT|\bTHEN|\bELSE|\bWHEN|[(,=<>])$", OPC) Then Continue For
            If ES_TEXTO_IZQUIERDA(ANTES) OrElse ES_TEXTO_DERECHA(DESPUES) Then
                SB.Remove(I, 1).Insert(I, "||")
            End If
        Next
        Return SB.ToString
    End Function

    Private Function ES_TEXTO_IZQUIERDA(ByVal ANTES As String) As Boolean
        If ANTES.EndsWith(ChrW(2)) Then Return True
        If Not ANTES.EndsWith(")") Then Return False
        Dim ABRE As Integer = APERTURA(ANTES, ANTES.Length - 1)
        Dim NOMBRE As String = Regex.Match(ANTES.Substring(0, ABRE), "(\w+)\s*$").Groups(1).Value.ToUpperInvariant
        If FUNCIONES_TEXTO.Contains(NOMBRE) Then Return True
        Return NOMBRE = "CAST" AndAlso Regex.IsMatch(ANTES.Substring(ABRE), "\bAS\s+N?(VAR)?CHAR\b", OPC)
    End Function

    Private Function ES_TEXTO_DERECHA(ByVal DESPUES As String) As Boolean
        If DESPUES.StartsWith(ChrW(1)) Then Return True
        Dim M As Match = Regex.Match(DESPUES, "^(\w+)\s*\(")
        If Not M.Success Then Return False
        Dim NOMBRE As String = M.Groups(1).Value.ToUpperInvariant
        If FUNCIONES_TEXTO.Contains(NOMBRE) Then Return True
        Return NOMBRE = "CAST" AndAlso Regex.IsMatch(DESPUES.Substring(0, CIERRE(DESPUES, M.Length - 1) + 1), "\bAS\s+N?(VAR)?CHAR\b", OPC)
    End Function

End Module
