' STAND-IN (stubs/DataServer): the SQL Server functions that SQLite lacks or computes otherwise, registered
' on SQLite through Mono.Data.Sqlite. Dates travel as text 'yyyy-MM-dd HH:mm:ss' (a time alone is that
' time on 1900-01-01, as SQL Server keeps it); weeks start on Monday (DATEFIRST 1, Spanish logins).
Imports Mono.Data.Sqlite

Module FUNCIONES

    Public ReadOnly CULTURA As New CultureInfo("es-ES")
    Public Const FORMATO_FECHA As String = "yyyy-MM-dd HH:mm:ss"

    Public Sub REGISTRAR_FUNCIONES()
        For Each T As Type In GetType(FUNCIONES).Assembly.GetTypes
            If T.IsSubclassOf(GetType(SqliteFunction)) Then SqliteFunction.RegisterFunction(T)
        Next
    End Sub

    'LEE UNA FECHA GUARDADA COMO TEXTO; Nothing SI NO LO ES
    Public Function LEER_FECHA(ByVal V As Object) As DateTime?
        If V Is Nothing OrElse TypeOf V Is DBNull Then Return Nothing
        If TypeOf V Is DateTime Then Return CDate(V)
        Dim S As String = V.ToString.Trim
        Dim D As DateTime
        If DateTime.TryParseExact(S, {FORMATO_FECHA, "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF"},
                                  CultureInfo.InvariantCulture, DateTimeStyles.None, D) Then Return D
        Return Nothing
    End Function

    Public Function TEXTO_FECHA(ByVal D As DateTime?) As Object
        If D Is Nothing Then Return DBNull.Value
        Return D.Value.ToString(FORMATO_FECHA, CultureInfo.InvariantCulture)
    End Function

    Private Function UNIDAD(ByVal U As Object) As String
        Select Case U.ToString.ToUpperInvariant
            Case "YY", "YYYY", "YEAR" : Return "Y"
            Case "M", "MM", "MONTH" : Return "M"
            Case "D", "DD", "DAY", "DY", "Y", "DAYOFYEAR" : Return "D"
            Case "DW", "W", "WEEKDAY" : Return "DW"
            Case "WK", "WW", "WEEK" : Return "WK"
            Case "HH", "HOUR" : Return "H"
            Case "MI", "N", "MINUTE" : Return "N"
            Case "SS", "S", "SECOND" : Return "S"
        End Select
        Throw New ArgumentException("Unidad de fecha no admitida: " & U.ToString)
    End Function

    '---------------------------------------------------------------------------------------------------
    'CONVERT(TIPO, VALOR[, ESTILO]) Y CAST('..' AS DATETIME): 101 = MM/dd/yyyy, 114 = HH:mm:ss, 103 = dd/MM/yyyy, 120 = ISO
    <SqliteFunction(Name:="CONVERTIR", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class F_CONVERTIR
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            Dim V As Object = ARGS(1)
            If TypeOf V Is DBNull Then Return V
            Dim ESTILO As Integer = If(ARGS.Length > 2 AndAlso Not TypeOf ARGS(2) Is DBNull, CInt(ARGS(2)), 0)
            Select Case ARGS(0).ToString.ToUpperInvariant
                Case "DATETIME", "SMALLDATETIME", "DATE"
                    Dim S As String = V.ToString.Trim
                    Dim D As DateTime? = LEER_FECHA(S)
                    If ESTILO = 114 OrElse (D Is Nothing AndAlso Regex.IsMatch(S, "^\d{1,2}:\d{2}")) Then
                        Dim H As Match = Regex.Match(S, "(\d{1,2}):(\d{2})(?::(\d{2}))?")
                        If Not H.Success Then Throw New FormatException("Hora no valida: " & S)
                        Return TEXTO_FECHA(New DateTime(1900, 1, 1, CInt(H.Groups(1).Value), CInt(H.Groups(2).Value), If(H.Groups(3).Success, CInt(H.Groups(3).Value), 0)))
                    End If
                    If D Is Nothing Then
                        Dim F As String() = If(ESTILO = 101, {"M/d/yyyy", "M/d/yyyy H:mm:ss"}, {"d/M/yyyy", "d/M/yyyy H:mm:ss"})
                        Dim R As DateTime
                        If Not DateTime.TryParseExact(S, F, CultureInfo.InvariantCulture, DateTimeStyles.None, R) Then Throw New FormatException("Fecha no valida: " & S)
                        D = R
                    End If
                    Return TEXTO_FECHA(D)
                Case "MONEY", "NUMERIC", "DECIMAL", "FLOAT", "REAL"
                    Return Convert.ToDouble(V, CultureInfo.InvariantCulture)
                Case "INT", "BIGINT", "SMALLINT", "BIT"
                    ' A number is rounded here, with ties to even (2.7 gives 3), where SQL Server
                    ' truncates (2). BIT also keeps the number (5 stays 5), where SQL Server gives
                    ' 1 for any nonzero value.
                    Return Convert.ToInt64(Convert.ToDouble(V, CultureInfo.InvariantCulture))
                Case Else
                    Return Convert.ToString(V, CultureInfo.InvariantCulture)
            End Select
        End Function
    End Class

    'SUM COMO LA DE SQL SERVER SOBRE MONEY Y DECIMAL: LOS IMPORTES SE SUMAN EN DECIMAL (0,1 + 4,1 + 3,3 DA 7,5
    'EXACTO, NO 7,4999...); LOS ENTEROS DAN UN ENTERO Y SIN VALORES DA NULL
    <SqliteFunction(Name:="SUM", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Public Class F_SUM
        Inherits SqliteFunction
        Private Class SUMA
            Public TOTAL As Decimal
            Public ALGUNO, DECIMALES As Boolean
        End Class
        Public Overrides Sub [Step](ByVal ARGS() As Object, ByVal PASO As Integer, ByRef CONTEXTO As Object)
            If CONTEXTO Is Nothing Then CONTEXTO = New SUMA
            Dim S As SUMA = DirectCast(CONTEXTO, SUMA)
            If TypeOf ARGS(0) Is DBNull Then Return
            S.ALGUNO = True
            If TypeOf ARGS(0) Is Long Then
                S.TOTAL += CLng(ARGS(0))
            Else
                Dim V As Double
                ' Text that doesn't parse as a number adds 0 here, whereas SQL Server rejects SUM
                ' over a text column.
                If Not Double.TryParse(Convert.ToString(ARGS(0), CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, V) Then V = 0
                S.TOTAL += CDec(V)
                S.DECIMALES = True
            End If
        End Sub
        Public Overrides Function Final(ByVal CONTEXTO As Object) As Object
            Dim S As SUMA = TryCast(CONTEXTO, SUMA)
            If S Is Nothing OrElse Not S.ALGUNO Then Return DBNull.Value
            If S.DECIMALES Then Return CDbl(S.TOTAL)
            Return CLng(S.TOTAL)
        End Function
    End Class

    <SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class F_YEAR
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            ' A value that isn't a readable date gives NULL here, as it also does in MONTH, DAY,
            ' DATEPART, DATEADD and DATEDIFF. SQL Server raises a conversion error for a string it
            ' can't read as a date.
            Dim D As DateTime? = LEER_FECHA(ARGS(0))
            If D Is Nothing Then Return DBNull.Value
            Return D.Value.Year
        End Function
    End Class

    <SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class F_MONTH
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            Dim D As DateTime? = LEER_FECHA(ARGS(0))
            If D Is Nothing Then Return DBNull.Value
            Return D.Value.Month
        End Function
    End Class

    <SqliteFunction(Name:="DAY", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class F_DAY
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            Dim D As DateTime? = LEER_FECHA(ARGS(0))
            If D Is Nothing Then Return DBNull.Value
            Return D.Value.Day
        End Function
    End Class

    <SqliteFunction(Name:="DATEPART", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class F_DATEPART
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            Dim D As DateTime? = LEER_FECHA(ARGS(1))
            If D Is Nothing Then Return DBNull.Value
            Dim F As DateTime = D.Value
            Select Case UNIDAD(ARGS(0))
                Case "Y" : Return F.Year
                Case "M" : Return F.Month
                ' UNIDAD maps dayofyear and its abbreviations Y and DY to "D", so they return the
                ' day of the month here. 1 February gives 1, where SQL Server's
                ' DATEPART(dayofyear) gives 32.
                Case "D" : Return F.Day
                Case "DW" : Return (CInt(F.DayOfWeek) + 6) Mod 7 + 1
                Case "WK" : Return CULTURA.Calendar.GetWeekOfYear(F, CalendarWeekRule.FirstDay, DayOfWeek.Monday)
                Case "H" : Return F.Hour
                Case "N" : Return F.Minute
                Case Else : Return F.Second
            End Select
        End Function
    End Class

    <SqliteFunction(Name:="DATEADD", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class F_DATEADD
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            Dim D As DateTime? = LEER_FECHA(ARGS(2))
            If D Is Nothing OrElse TypeOf ARGS(1) Is DBNull Then Return DBNull.Value
            Dim N As Integer = CInt(ARGS(1))
            Select Case UNIDAD(ARGS(0))
                Case "Y" : Return TEXTO_FECHA(D.Value.AddYears(N))
                Case "M" : Return TEXTO_FECHA(D.Value.AddMonths(N))
                Case "WK" : Return TEXTO_FECHA(D.Value.AddDays(7 * N))
                Case "H" : Return TEXTO_FECHA(D.Value.AddHours(N))
                Case "N" : Return TEXTO_FECHA(D.Value.AddMinutes(N))
                Case "S" : Return TEXTO_FECHA(D.Value.AddSeconds(N))
                Case Else : Return TEXTO_FECHA(D.Value.AddDays(N))
            End Select
        End Function
    End Class

    'DATEDIFF CUENTA LOS LIMITES DE UNIDAD CRUZADOS, COMO SQL SERVER
    <SqliteFunction(Name:="DATEDIFF", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class F_DATEDIFF
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            Dim A As DateTime? = LEER_FECHA(ARGS(1)), B As DateTime? = LEER_FECHA(ARGS(2))
            If A Is Nothing OrElse B Is Nothing Then Return DBNull.Value
            Dim X As DateTime = A.Value, Y As DateTime = B.Value
            Select Case UNIDAD(ARGS(0))
                Case "Y" : Return CLng(Y.Year - X.Year)
                Case "M" : Return CLng((Y.Year - X.Year) * 12 + Y.Month - X.Month)
                Case "H" : Return CLng((Y.Date - X.Date).TotalHours + Y.Hour - X.Hour)
                Case "N" : Return CLng((Y.Date - X.Date).TotalMinutes + (Y.Hour * 60 + Y.Minute) - (X.Hour * 60 + X.Minute))
                Case "S" : Return CLng(Math.Floor((Y - X).TotalSeconds))
                ' Week has no case here, so DATEDIFF(week, …) returns the day count. SQL Server
                ' counts week boundaries crossed: from a Monday to the next Monday gives 7 here
                ' and 1 in SQL Server.
                Case Else : Return CLng((Y.Date - X.Date).TotalDays)
            End Select
        End Function
    End Class

    'FECHA + HORA: EL DIA DE LA FECHA A LA HORA DE LA HORA
    <SqliteFunction(Name:="FECHA_HORA", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class F_FECHA_HORA
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            Dim F As DateTime? = LEER_FECHA(ARGS(0)), H As DateTime? = LEER_FECHA(ARGS(1))
            If F Is Nothing OrElse H Is Nothing Then Return DBNull.Value
            Return TEXTO_FECHA(F.Value + (H.Value - New DateTime(1900, 1, 1)))
        End Function
    End Class

    'LEN NO CUENTA LOS ESPACIOS DEL FINAL
    <SqliteFunction(Name:="LEN", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class F_LEN
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            If TypeOf ARGS(0) Is DBNull Then Return DBNull.Value
            Return CLng(Convert.ToString(ARGS(0), CultureInfo.InvariantCulture).TrimEnd(" "c).Length)
        End Function
    End Class

    'RIGHT(X, N): SQLITE NO ADMITE UNA FUNCION LLAMADA RIGHT, LA REESCRITURA LA LLAMA DERECHA
    <SqliteFunction(Name:="DERECHA", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class F_DERECHA
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            If TypeOf ARGS(0) Is DBNull OrElse TypeOf ARGS(1) Is DBNull Then Return DBNull.Value
            Dim S As String = Convert.ToString(ARGS(0), CultureInfo.InvariantCulture)
            Dim N As Integer = Math.Max(0, CInt(ARGS(1)))
            ' A negative length becomes 0 through Math.Max, so Substring(S.Length) gives an empty
            ' string. SQL Server raises an invalid length error instead.
            Return If(N >= S.Length, S, S.Substring(S.Length - N))
        End Function
    End Class

    <SqliteFunction(Name:="ISNUMERIC", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class F_ISNUMERIC
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            Dim V As Object = ARGS(0)
            If TypeOf V Is DBNull Then Return 0
            If TypeOf V Is Long OrElse TypeOf V Is Double Then Return 1
            Dim D As Double
            Return If(Double.TryParse(V.ToString.Trim, NumberStyles.Any, CultureInfo.InvariantCulture, D), 1, 0)
        End Function
    End Class

    <SqliteFunction(Name:="UPPER", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class F_UPPER
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            If TypeOf ARGS(0) Is DBNull Then Return DBNull.Value
            Return Convert.ToString(ARGS(0), CultureInfo.InvariantCulture).ToUpper(CULTURA)
        End Function
    End Class

    'X LIKE Y LLEGA COMO LIKE(Y, X): SIN DISTINGUIR MAYUSCULAS NI EN LA Ñ NI EN LAS VOCALES CON TILDE
    <SqliteFunction(Name:="LIKE", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class F_LIKE
        Inherits SqliteFunction
        Private Shared ReadOnly PATRONES As New Dictionary(Of String, Regex)
        Public Overrides Function Invoke(ByVal ARGS() As Object) As Object
            If TypeOf ARGS(0) Is DBNull OrElse TypeOf ARGS(1) Is DBNull Then Return DBNull.Value
            Dim P As String = Convert.ToString(ARGS(0), CultureInfo.InvariantCulture)
            Dim R As Regex = Nothing
            SyncLock PATRONES
                If Not PATRONES.TryGetValue(P, R) Then
                    Dim SB As New StringBuilder("^")
                    For Each C As Char In P
                        ' Only % and _ act as wildcards; [ and ] are escaped and matched
                        ' literally, whereas SQL Server treats [abc] as a set of characters.
                        SB.Append(If(C = "%"c, ".*", If(C = "_"c, ".", Regex.Escape(C.ToString))))
                    Next
                    R = New Regex(SB.Append("$").ToString, RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant)
                    PATRONES(P) = R
                End If
            End SyncLock
            Return If(R.IsMatch(Convert.ToString(ARGS(1), CultureInfo.InvariantCulture)), 1, 0)
        End Function
    End Class

    'INTERCALACION DE LAS COLUMNAS DE TEXTO: ESPAÑOL, SIN DISTINGUIR MAYUSCULAS, SIN CONTAR LOS ESPACIOS DEL FINAL
    <SqliteFunction(Name:="ES_CI", FuncType:=FunctionType.Collation)>
    Public Class F_ES_CI
        Inherits SqliteFunction
        Public Overrides Function Compare(ByVal A As String, ByVal B As String) As Integer
            Return String.Compare(A.TrimEnd(" "c), B.TrimEnd(" "c), CULTURA, CompareOptions.IgnoreCase)
        End Function
    End Class

End Module
