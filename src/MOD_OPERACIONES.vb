' Shared helpers with no module-level state: a machine identifier and a daily token, cleaning of
' cell text into numbers, and Spanish ID and bank-account checks. STR_FORMATO (display text) and
' SQL_FORMATO (SQL fragments) use the same numeric type codes, so a value shown by one can be
' converted by the other with the same code. OBTENER_SERIAL depends on LNG_FILTRO and
' getMacAddress, and VALIDAR_CUENTA_BANCARIA depends on OBTENER_DIGITO. The units case of
' SQL_FORMATO calls SQL_FORMATO again as a price. Several functions show message boxes themselves,
' so they expect to run where a UI is available.
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.Globalization

Module MOD_OPERACIONES

    ''' <summary>
    ''' ANSI declaration of the volume API; OBTENER_SERIAL reads only the serial-number output and
    ''' ignores the other buffers and the return value.
    ''' </summary>
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String,
        ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As UInteger, ByRef lpMaximumComponentLength As Integer,
        ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

    ''' <summary>
    ''' Returns the value stored by GetSetting under ZALVORIO/GENERAL/USUARIO when it is not empty.
    ''' Otherwise it builds a value from the system drive's volume serial and the first network
    ''' adapter's address. That value is not written back here, so it is rebuilt on every call until
    ''' something else stores it.
    ''' </summary>
    Public Function OBTENER_SERIAL() As String
        Dim SERIAL As String = GetSetting("ZALVORIO", "GENERAL", "USUARIO", "")
        Dim strNombreVolumen, strNombreSistemaFichero, PATH As String
        Dim lNumeroSerieVolumen As UInteger
        Dim lngResultado, lngLongitudMaximaComponentes, LngFlagSistemaFichero As Integer

        If SERIAL = "" Then
            ' The API writes into these strings, so each is filled with 200 spaces to match the
            ' sizes of 200 passed in the call.
            strNombreVolumen = Space(200)
            strNombreSistemaFichero = Space(200)
            ' The first three characters of the system directory give a root such as "C:\", which
            ' is the form the API expects.
            PATH = Environment.SystemDirectory.Substring(0, 3)
            lngResultado = GetVolumeInformation(PATH, strNombreVolumen, 200, lNumeroSerieVolumen, lngLongitudMaximaComponentes, LngFlagSistemaFichero, strNombreSistemaFichero, 200)
            ' LNG_FILTRO returns Long, so + adds the two numbers instead of joining them. Serial
            ' 1000 and adapter digits "0012345" give 1000 + 12345 = 13345. Right then keeps at
            ' most the last 15 characters of that sum.
            SERIAL = Right((LNG_FILTRO(lNumeroSerieVolumen.ToString()) + LNG_FILTRO(getMacAddress())).ToString(), 15)
        End If

        Return SERIAL

    End Function

    ''' <summary>
    ''' Uses only the first interface in the list, so at least one must exist. Its hex address keeps
    ''' only decimal digits: "00A1B2C3D4E5" becomes "0012345", because the letters A–F are dropped.
    ''' </summary>
    Public Function getMacAddress() As String
        Dim nics() As System.Net.NetworkInformation.NetworkInterface
        nics = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Return Regex.Replace(nics(0).GetPhysicalAddress().ToString(), "[^\d]", String.Empty)
    End Function

    ''' <summary>
    ''' Builds "K" plus one letter per digit of today's short date with the slashes removed. Digit d
    ''' becomes the character at code 65+d, so 0 gives A and 9 gives J, the same mapping as
    ''' NUMEROSALETRAS. Every character left after removing slashes must be a digit, so the
    ''' culture's short date must use only digits and slashes. The result changes each day.
    ''' </summary>
    Public Function OBTENER_TOKEN() As String
        Dim FECHA As String
        Dim SECUENCIA As String
        Dim i As Integer

        FECHA = Today.ToShortDateString.Replace("/", "")
        SECUENCIA = ""
        For i = 0 To FECHA.Length - 1
            ' The one-character string plus 65 goes through VB's implicit numeric conversion
            ' before Chr turns the sum into a letter.
            SECUENCIA = SECUENCIA & Chr(FECHA.Substring(i, 1) + 65)
        Next

        Return "K" & SECUENCIA

    End Function

    Public Function COMPROBAR_MAIL(STR_MAIL As String) As Boolean

        Dim myRegex As Regex

        myRegex = New Regex("^([\w-]+\.)*?[\w-]+@[\w-]+\.([\w-]+\.)*?[\w]+$")

        Return myRegex.IsMatch(STR_MAIL)

    End Function

    ''' <summary>
    ''' Requires the scheme http, https, ftp or ftps followed by "://", and a host that starts and
    ''' ends with a letter or digit. Everything after the host must come from a fixed character set
    ''' that has no spaces.
    ''' </summary>
    Public Function COMPROBAR_URL(STR_URL As String) As Boolean

        Dim myRegex As Regex

        myRegex = New Regex("^(ht|f)tp(s?)\:\/\/[0-9a-zA-Z]([-.\w]*[0-9a-zA-Z])*(:(0-9)*)*(\/?)([a-zA-Z0-9\-\.\?\,\'\/\\\+&amp;%\$#_]*)?$")

        Return myRegex.IsMatch(STR_URL)

    End Function

    ''' <summary>
    ''' Reads host.db from the Dropbox folder under roaming AppData. On any error it retries with
    ''' "Roaming" replaced by "Local", and an error there propagates. The second line of the file
    ''' holds Base64 text, decoded as ASCII into the folder path; a file with fewer than two lines
    ''' throws.
    ''' </summary>
    Public Function GetDropBoxFolder() As String
        Dim lines As String() = Nothing
        Dim s As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Dropbox\host.db")

        Try
            lines = IO.File.ReadAllLines(s)
        Catch ex As Exception
            lines = IO.File.ReadAllLines(s.Replace("Roaming", "Local"))
        End Try
        Dim bytes As Byte() = Convert.FromBase64String(lines(1))
        Dim path As String = System.Text.Encoding.ASCII.GetString(bytes)
        Return path
    End Function

    Public Function DBL_FILTRO(DATO As String) As Double
        ' Nothing falls through to this default of 0, and so do the listed placeholder strings via
        ' their early returns.
        DBL_FILTRO = 0
        If Not DATO Is Nothing Then
            If DATO = "" Then Return 0
            If DATO = "NULL" Then Return 0
            If DATO = ".00" Then Return 0
            If DATO = "0, 00 €" Then Return 0
            DATO = DATO.Replace("%", "").Trim
            DATO = DATO.Replace("€", "").Trim
            DATO = DATO.Replace("Uds", "").Trim
            ' A value starting with a dot gets a leading zero, so ".5" becomes "0.5" before
            ' conversion.
            If Left(DATO, 1) = "." Then DATO = DATO.PadLeft(DATO.Length + 1, "0")

            ' PREVIENE CONTRA INTERPRETAR IMAGENES PEGADAS COMO DOUBLE VALIDO EN EL GRID
            Dim VARIABLE As Double = CType(DATO, Double)

            ' Infinite and NaN results are turned into 0 instead of being returned.
            If Double.IsPositiveInfinity(VARIABLE) Or Double.IsNegativeInfinity(VARIABLE) Or Double.IsNaN(VARIABLE) Or Double.IsInfinity(VARIABLE) _
                Or Not IsNumeric(VARIABLE) Or IsDBNull(VARIABLE) Then
                Return 0
            Else
                Return VARIABLE
            End If

        End If
    End Function

    ''' <summary>
    ''' Nothing gives 0. After the %, € and Uds suffixes are stripped, "True" gives 1, "False" gives
    ''' 0, and blank or non-numeric text gives 0. The conversion below can therefore only fail on
    ''' numbers outside the Long range.
    ''' </summary>
    Public Function LNG_FILTRO(DATO As String) As Long
        Dim VARIABLE As Long
        LNG_FILTRO = 0
        If Not DATO Is Nothing Then
            DATO = DATO.Replace("%", "").Trim
            DATO = DATO.Replace("€", "").Trim
            DATO = DATO.Replace("Uds", "").Trim
            Select Case DATO
                Case "True"
                    DATO = 1
                Case "False"
                    DATO = 0
                Case Else
                    If DATO.Trim = "" Or Not IsNumeric(DATO) Then DATO = 0
            End Select
            ' A fractional value is rounded rather than truncated. A number larger than Long
            ' passes IsNumeric above but throws OverflowException here.
            VARIABLE = CType(DATO, Long)
            Return VARIABLE

        End If
    End Function

    Public Function STR_FILTRO(DATO As String) As String
        ' VB's = treats Nothing as equal to "", so a null argument returns "" just like an empty
        ' one.
        If IsDBNull(DATO) Or DATO = "" Then
            Return ""
        Else
            Return DATO.ToString.Trim
        End If
    End Function

    ''' <summary>
    ''' Codes: 1 date, 2 price, 3 euro amount, 4 percent, 5 time, 6 text, 7 integer, 8 units, 9
    ''' date-time; any other code gives "". The suffixes are stripped first so that formatted text
    ''' can be formatted again: "12,50 €" with code 3 comes back as "12,50 €". A Nothing argument
    ''' throws at the first Replace.
    ''' </summary>
    Public Function STR_FORMATO(ByVal STR_DATO As String, ByVal INT_TIPO As Integer, Optional ByVal INT_DECIMALES As Integer = 2) As String
        STR_DATO = STR_DATO.Replace("%", "").Trim
        STR_DATO = STR_DATO.Replace("€", "").Trim
        STR_DATO = STR_DATO.Replace("Uds", "").Trim
        Select Case INT_TIPO
            Case 1 ' DATE
                ' An empty date becomes 1900/01/01 so that CDate has something to parse instead of
                ' throwing.
                If STR_DATO = "" Then STR_DATO = "1900/01/01"
                STR_DATO = CDate(STR_DATO).ToShortDateString
            Case 5 ' TIME
                If STR_DATO = "" Then STR_DATO = "00:00"
                ' PadLeft turns a one-digit hour such as "9:05" into "09:05".
                STR_DATO = CDate(STR_DATO).ToShortTimeString.PadLeft(5, "0")
            Case 9 ' DATETIME
                If STR_DATO = "" Then STR_DATO = "1900/01/01"
                STR_DATO = CDate(STR_DATO).ToShortDateString & " " & CDate(STR_DATO).ToShortTimeString
            Case 3 ' SELLO (con numeros)
                If STR_DATO = "" Then STR_DATO = "0"
                ' FormatNumber rounds to INT_DECIMALES and uses the current culture's separators
                ' and grouping.
                STR_DATO = FormatNumber(STR_DATO, INT_DECIMALES, , , ) & " €"
            Case 2 ' PRECIO (con numeros)
                If STR_DATO = "" Then STR_DATO = "0"
                STR_DATO = FormatNumber(STR_DATO, INT_DECIMALES, , , )
            Case 4 ' PORCENTAJE (con numeros)
                If STR_DATO = "" Then STR_DATO = "0"
                STR_DATO = FormatNumber(STR_DATO, INT_DECIMALES, , , ) & " %"
            Case 7 ' ENTERO (con numeros)
                If STR_DATO = "" Then STR_DATO = "0"
                STR_DATO = FormatNumber(STR_DATO, 0, , , )
            Case 8 ' UNIDADES (con numeros)
                If STR_DATO = "" Then STR_DATO = "0"
                STR_DATO = FormatNumber(STR_DATO, INT_DECIMALES, , , ) & " Uds"
            Case 6 ' TEXTO
                ' Text is not quoted or escaped; each line feed becomes the platform newline and
                ' the result is trimmed.
                STR_DATO = STR_DATO.Replace(ControlChars.Lf, ControlChars.NewLine).Trim
            Case Else
                STR_DATO = ""
        End Select
        Return STR_DATO
    End Function

    Public Function BOOL_FORMATO(ByVal BOOL_DATO As Boolean) As Integer
        If BOOL_DATO Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns "0" when SelectedValue is Nothing, so callers always receive a string.
    ''' </summary>
    Public Function COMBO_FORMATO(ByRef CMB As ComboBox) As String
        If CMB.SelectedValue Is Nothing Then
            Return "0"
        Else
            Return CMB.SelectedValue.ToString
        End If
    End Function

    ''' <summary>
    ''' Builds a fragment to paste into SQL text, keyed by the same codes as STR_FORMATO. Numeric
    ''' and boolean codes give the literal NULL for empty input. Dates, times and date-times use
    ''' defaults for empty input. Any code not listed returns the text unchanged and unquoted.
    ''' </summary>
    Public Function SQL_FORMATO(ByVal STR_TEXTO As String, ByVal INT_TIPO As Integer, Optional ByVal INT_DECIMALES As Long = 2) As String
        Select Case INT_TIPO
            Case 6 ' TEXTO
                ' Trace: "O'Brien; x" becomes "O''Brien; x", then "O''Brien x", and finally
                ' "'O''Brien x'".
                STR_TEXTO = STR_TEXTO.Replace("'", "''")
                ' SE ELIMINAN DOBLES GUIONES PARA EVITAR EN SERIE DE INYECCION DE SQL
                STR_TEXTO = STR_TEXTO.Replace("--", "")
                ' SE ELIMINAN PUNTOS Y COMAS PARA EVITAR EN SERIE DE INYECCION DE SQL
                STR_TEXTO = STR_TEXTO.Replace(";", "")
                STR_TEXTO = STR_TEXTO.Trim
                STR_TEXTO = "'" & STR_TEXTO & "'"
            Case 9 ' DATETIME
                If STR_TEXTO = "" Then STR_TEXTO = "1900-01-01 00:00:00"
                ' A year-first 24-hour text matches CONVERT style 120, so the server parses it by
                ' that fixed pattern.
                STR_TEXTO = Format(CDate(STR_TEXTO), "yyyy-MM-dd HH:mm:ss").ToString
                STR_TEXTO = "CONVERT(DATETIME, '" & STR_TEXTO.Trim & "', 120)"
            Case 1 ' FECHA
                If STR_TEXTO = "" Then STR_TEXTO = "01/01/1900"
                ' Written month first to match style 101 named in the CONVERT.
                STR_TEXTO = Format(CDate(STR_TEXTO), "MM/dd/yyyy").ToString
                STR_TEXTO = "CONVERT(DATETIME, '" & STR_TEXTO.Trim & "', 101)" ' FORMA:101 => MM/dd/yyyy
            Case 5 ' HORA
                If STR_TEXTO = "" Then STR_TEXTO = "00:00"
                ' Only the time of day is kept, matching style 114.
                STR_TEXTO = Format(CDate(STR_TEXTO), "HH:mm:ss").ToString
                STR_TEXTO = "CONVERT(DATETIME, '" & STR_TEXTO.Trim & "', 114)" ' FORMA:114  => hh:mi:ss
            Case 3 ' SELLO (con numeros)
                If STR_TEXTO = "" Then Return "NULL"
                STR_TEXTO = STR_TEXTO.Replace("€", "").Trim
                STR_TEXTO = STR_TEXTO.Replace("Pts", "").Trim
                ' When there is a comma, FormatNumber rounds without grouping or parentheses, and
                ' the comma then becomes a dot. Under a comma-decimal culture, "1234,5" with 2
                ' decimals becomes "1234,50" and then "1234.50". Text without a comma is kept as
                ' typed.
                If STR_TEXTO.Contains(",") Then
                    STR_TEXTO = FormatNumber(STR_TEXTO, CType(INT_DECIMALES, Integer), True, False, False)
                    STR_TEXTO = STR_TEXTO.Replace(",", ".").Trim
                End If
                If STR_TEXTO = "" Then STR_TEXTO = "0"
                If Not IsNumeric(STR_TEXTO) Then Return "NULL"
                ' The result looks like "CONVERT(MONEY,(1234.50))".
                STR_TEXTO = "CONVERT(MONEY,(" & STR_TEXTO & "))"
            Case 2 ' PRECIO (con numeros)
                If STR_TEXTO = "" Then Return "NULL"
                STR_TEXTO = Regex.Replace(STR_TEXTO, "%", "")
                STR_TEXTO = Regex.Replace(STR_TEXTO, "Uds", "")
                STR_TEXTO = STR_TEXTO.Replace("€", "").Trim
                STR_TEXTO = STR_TEXTO.Replace("Pts", "").Trim
                ' A leading dot is padded, so ".75" becomes "0.75".
                If Left(STR_TEXTO, 1) = "." Then STR_TEXTO = STR_TEXTO.PadLeft(STR_TEXTO.Length + 1, "0")
                If STR_TEXTO.Contains(",") Then
                    STR_TEXTO = FormatNumber(STR_TEXTO, CType(INT_DECIMALES, Integer), True, False, False)
                    STR_TEXTO = STR_TEXTO.Replace(",", ".").Trim
                End If
                If STR_TEXTO = "" Then STR_TEXTO = "0"
                ' A price is returned as a bare number with no CONVERT wrapper; text that is still
                ' not numeric gives NULL.
                If Not IsNumeric(STR_TEXTO) Then Return "NULL"
            Case 4 ' PORCENTAJE (con numeros)
                If STR_TEXTO = "" Then Return "NULL"
                STR_TEXTO = Regex.Replace(STR_TEXTO, "%", "")
                ' Val reads only a dot-decimal number, so a decimal comma is turned into a dot
                ' first: "21" gives 0.21 and "21,5" gives 0.215.
                STR_TEXTO = Val(STR_TEXTO.Replace(",", ".")) / 100
                ' Assigning the Double back to the string formats it with the current culture,
                ' which may bring the comma back. This line turns "0,215" into "0.215".
                STR_TEXTO = Regex.Replace(STR_TEXTO, ",", ".")
                If STR_TEXTO = "" Then STR_TEXTO = "0"
            Case 7 ' ENTERO (con numeros)
                If STR_TEXTO = "" Then Return "NULL"
                STR_TEXTO = STR_TEXTO.Replace("%", "")
                STR_TEXTO = Regex.Replace(STR_TEXTO, "Uds", "")
                STR_TEXTO = STR_TEXTO.Replace("€", "").Trim
                STR_TEXTO = STR_TEXTO.Replace("Pts", "").Trim
                If Left(STR_TEXTO, 1) = "." Then STR_TEXTO = STR_TEXTO.PadLeft(STR_TEXTO.Length + 1, "0")
                ' Rounds to a whole number without grouping; under a comma-decimal culture "7,6"
                ' gives "8". Text that is not numeric makes FormatNumber throw instead of
                ' returning NULL.
                STR_TEXTO = FormatNumber(STR_TEXTO, 0, False, False, False).Replace(",", ".")
                If STR_TEXTO = "" Then STR_TEXTO = "0"
            Case 8 ' UNIDADES (con numeros)
                ' Units follow exactly the price rules, passing the same decimals.
                Return SQL_FORMATO(STR_TEXTO, 2, INT_DECIMALES)
            Case 10 ' BOOLEAN
                If STR_TEXTO = "" Then Return "NULL"
                ' Lowercasing lets "True" and "TRUE" both become "1"; numeric text such as "5" is
                ' returned as it is.
                STR_TEXTO = STR_TEXTO.ToLower.Replace("true", "1")
                STR_TEXTO = STR_TEXTO.ToLower.Replace("false", "0")
                If Not IsNumeric(STR_TEXTO) Then Return "NULL"
        End Select
        Return STR_TEXTO
    End Function

    ''' <summary>
    ''' Day of the year: 1 January gives 1, a date 31 days later gives 32, and 31 December gives
    ''' 365, or 366 in a leap year.
    ''' </summary>
    Public Function OBTENER_DIA_JULIANO(ByVal FECHA As Date) As Integer
        Dim PRIMER_DIA_AÑO As Date
        Dim FECHA_ACTUAL As Date
        Dim NUMERO As Integer

        PRIMER_DIA_AÑO = DateSerial(Year(FECHA), 1, 1)
        FECHA_ACTUAL = FECHA

        NUMERO = DateDiff(DateInterval.Day, PRIMER_DIA_AÑO, FECHA_ACTUAL) + 1
        Return NUMERO
    End Function

    ''' <summary>
    ''' Checks that a network is available, then pings a public host with a 500 ms timeout. Every
    ''' failure path shows a message box and returns False. This includes an exception from Ping,
    ''' such as a name that cannot be resolved.
    ''' </summary>
    Public Function COMPROBAR_INTERNET() As Boolean

        Try
            If My.Computer.Network.IsAvailable Then
                If My.Computer.Network.Ping("WWW.GOOGLE.COM", 500) Then
                    Return True
                Else
                    MsgBox("NO DISPONE DE CONEXION A INTERNET")
                    Return False
                End If
            Else
                MsgBox("LA RED NO ESTA DISPONIBLE EN ESTE MOMENTO")
                Return False
            End If
        Catch ex As Exception
            MsgBox("NO DISPONE DE CONEXION A INTERNET")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Takes the first two characters as the province code and the next eight as the number,
    ''' ignoring any characters after the tenth. Fewer than ten characters, or non-digits, make it
    ''' throw. It returns the remainder mod 97 as text: "2812345678" gives 2812345678 mod 97 = 40,
    ''' so "40".
    ''' </summary>
    Function TRATAR_SEGURIDADSOCIAL(ByVal STR_SS As String) As String
        'Seguridad Social: Para calcular el dígito de control de la Seguridad
        'Social, se calcula el resto de la división del número de la afiliación
        'con sus 2 digitos correspondientes a la provincia, entre 97. El resultado
        'debe dar 1 ó 2, que serán los valores que nos van como digito de control.

        'fórmula muy parecida a la del CIF en la letra que nos da el control.

        ' NOTA:  obviamente, si el resto de la división fuera 0 (es decir si existiera un numero 
        '        divisible entre 97) seria un no valido

        Dim DC As String = STR_SS.Substring(0, 2)
        Dim NUM As String = STR_SS.Substring(2, 8)
        Dim RESTO As Integer = 0
        Dim NSS As String = ""
        'si el número es inferior a 10 millones le añado un cero delante
        If CType(NUM, Integer) < 10000000 Then
            ' Below ten million, the province is multiplied by 10^7 and added. "28" and "01234567"
            ' give 280000000 + 1234567 = 281234567, so the leading zero is dropped.
            NSS = CType(NUM, Integer) + (CType(DC, Integer) * 10000000)
        Else
            ' Otherwise the province and the number are joined as text: "28" & "12345678" gives
            ' "2812345678".
            NSS = DC & CType(CType(NUM, Integer), String)
        End If
        ' Long is needed because a ten-digit value exceeds the Integer range.
        RESTO = CType(NSS, Long) Mod 97

        Return RESTO

    End Function

    ''' <summary>
    ''' Empty input gives "", and a leading non-digit is returned unchanged. A numeric value of 7 or
    ''' 8 characters gets the letter at index number mod 23 in the table: "12345678" mod 23 is 14,
    ''' giving "12345678Z". Other lengths, including nine characters that already end in a letter,
    ''' are returned as they are.
    ''' </summary>
    Function TRATAR_DNI(ByVal STR_DNI As String) As String
        If STR_DNI = "" Then
            Return ""
        ElseIf Not IsNumeric(STR_DNI(0)) Then
            Return STR_DNI 'DNI de NIE (letra al principio)
        Else
            Dim letras() As String = {"A", "B", "C", "D", "E", "F", "G", "H", "K", "L", "M", "N", "P", "Q", "S"}
            Dim dniArray() As String = {"T", "R", "W", "A", "G", "M", "Y", "F", "P", "D", "X", "B",
                                   "N", "J", "Z", "S", "Q", "V", "H", "L", "C", "K", "E"}
            Try
                For i As Integer = 0 To letras.Length - 1
                    If letras(i) = STR_DNI(0).ToString.ToUpper Then
                        Return STR_DNI
                    End If
                Next
                If STR_DNI.Length < 7 Or STR_DNI.Length > 8 Then
                    Return STR_DNI
                End If
                ' The Integer conversion drops leading zeros, so "01234567" becomes "1234567", and
                ' mod 23 = 19 gives "1234567L". A non-digit inside the value throws, which leads
                ' to the message box and a return of "".
                STR_DNI = Math.Abs(CType(STR_DNI, Integer)).ToString
                STR_DNI &= dniArray(CType(STR_DNI, Integer) Mod 23)
                Return STR_DNI
            Catch ex As Exception
                MsgBox("ERROR: " & ex.Message & ControlChars.NewLine & " EN EL CALCULO DE LA LETRA DEL DNI ... ")
                Return ""
            End Try
        End If
    End Function

    ''' <summary>
    ''' Multiplies the first ten digits by fixed weights and computes 11 minus (sum mod 11), mapping
    ''' 11 to 0 and 10 to 1, so the result is 0–9. "0000000001" sums to 6 and gives 5. VALOR needs
    ''' at least ten digit characters.
    ''' </summary>
    Function OBTENER_DIGITO(ByVal VALOR As String) As Integer

        ' PARA LA VALIDACION DE CUENTAS BANCARIAS

        Dim factor As Integer = 0
        Dim suma As Integer = 0
        Dim i As Integer

        Dim campos() As Integer = {1, 2, 4, 8, 5, 10, 9, 7, 3, 6}

        For i = 0 To 9
            suma += Integer.Parse(VALOR(i)) * campos(i)
        Next

        factor = 11 - (suma Mod 11)
        If factor = 11 Then
            factor = 0
        ElseIf factor = 10 Then
            factor = 1
        End If

        Return factor

    End Function

    ''' <summary>
    ''' Returns True only when all four parts are present, have lengths 4, 4, 2 and 10, are numeric,
    ''' and both check digits match. Any empty part returns False without a message; every other
    ''' failure shows a message box first.
    ''' </summary>
    Function VALIDAR_CUENTA_BANCARIA(ByVal ENTIDAD As String, ByVal SUCURSAL As String, ByVal DC As String, ByVal CUENTA As String) As Boolean

        VALIDAR_CUENTA_BANCARIA = False

        If ENTIDAD = "" Or SUCURSAL = "" Or DC = "" Or CUENTA = "" Then
            ' dejamos pasar los valores vacios
            ' lo verificaremos en la base de datos
            Exit Function
        End If

        If ENTIDAD.Length <> 4 Or SUCURSAL.Length <> 4 Or DC.Length <> 2 Or CUENTA.Length <> 10 Then
            MsgBox("POR FAVOR, INTRODUZCA CORRECTAMENTE LOS DATOS DE SU CUENTA FALTAN DÍGITOS")
            Exit Function
        End If

        If Not IsNumeric(ENTIDAD) Or Not IsNumeric(SUCURSAL) Or Not IsNumeric(DC) Or Not IsNumeric(CUENTA) Then
            MsgBox("POR FAVOR, INTRODUZCA CORRECTAMENTE LOS DATOS DE SU CUENTA; NO SON NUMERICOS")
            Exit Function
        End If

        ' The first check digit covers "00" plus entity plus branch, padded to the ten digits
        ' OBTENER_DIGITO reads. The second covers the ten-digit account. Or evaluates both sides.
        If OBTENER_DIGITO("00" & ENTIDAD & SUCURSAL) <> Integer.Parse(DC(0)) Or OBTENER_DIGITO(CUENTA) <> Integer.Parse(DC(1)) Then
            MsgBox("LOS DÍGITOS DE CONTROL NO SE CORRESPONDEN CON LOS DEMÁS NÚMEROS DE LA CUENTA")
            Exit Function
        End If

        VALIDAR_CUENTA_BANCARIA = True

    End Function

    ''' <summary>
    ''' Turns each character into its code minus 65 as decimal text, so "BCD" gives "123". Letters
    ''' after J give two digits ("K" gives "10"), which means the token's leading K becomes "10" and
    ''' the output can be longer than the input.
    ''' </summary>
    Public Function LETRASANUMEROS(STR_NUMERO As String) As String

        Dim STR_LETRAS As String = ""
        Dim LEN_NUMERO As Integer = STR_NUMERO.Length - 1

        For I = 0 To LEN_NUMERO
            STR_LETRAS = STR_LETRAS & CStr(Asc(STR_NUMERO.Substring(I, 1)) - 65)
        Next

        Return STR_LETRAS

    End Function

    ''' <summary>
    ''' Each character must be a digit from 0 to 9, which becomes A to J: "123" gives "BCD". Any
    ''' other character makes CInt throw.
    ''' </summary>
    Public Function NUMEROSALETRAS(STR_NUMERO As String) As String

        Dim STR_LETRAS As String = ""
        Dim LEN_NUMERO As Integer = STR_NUMERO.Length - 1

        For I = 0 To LEN_NUMERO
            STR_LETRAS = STR_LETRAS & Chr(CInt(STR_NUMERO.Substring(I, 1)) + 65)
        Next

        Return STR_LETRAS

    End Function

    ''' <summary>
    ''' Splits on single spaces into lines no longer than the limit. Empty input gives an empty
    ''' list, and input that already fits comes back as its only element. A word at least as long as
    ''' the limit is cut into pieces of limit−1 characters, so the limit must be at least 2.
    ''' </summary>
    Function CortarCadenaPorPalabras(CadenaEntrada As String, NumCaracteresEnParrafo As Integer) As IList(Of String)
        ' METODO PARA DESCARGAR UNA CADENA EN LA LONGITUD PREFIJADA O MENOS DE ELLA
        ' SIN CORTAR LAS PALABRAS
        Dim arResul As New List(Of String)
        Dim PalabraCompleta As String
        Dim LineaDeParrafo As String = ""

        If CadenaEntrada.Length = 0 Then Return arResul
        If CadenaEntrada.Length <= NumCaracteresEnParrafo Then
            arResul.Add(CadenaEntrada)
            Return arResul
        Else
            ' Trace with limit 7: "uno dos tres" gives "uno" then "uno dos" (3+3+1 = 7, not over).
            ' "tres" would make 12, so "uno dos" is stored and "tres" is added at the end.
            For Each PalabraCompleta In CadenaEntrada.Split(" "c)
                If PalabraCompleta.Length >= NumCaracteresEnParrafo Then
                    If LineaDeParrafo.Length > 0 Then arResul.Add(LineaDeParrafo)
                    LineaDeParrafo = ""
                    Do
                        ' With limit 5, "abcdefghij" gives "abcd" and "efgh", and the remainder
                        ' "ij" then goes through the normal line-filling below.
                        Dim subString As String = PalabraCompleta.Substring(0, NumCaracteresEnParrafo - 1)
                        arResul.Add(subString)
                        PalabraCompleta = PalabraCompleta.Remove(0, NumCaracteresEnParrafo - 1)
                    Loop While PalabraCompleta.Length >= NumCaracteresEnParrafo
                End If
                ' comprueba si la longitud de la palabra es mas prolongada que la que quedo
                If PalabraCompleta.Length > 0 Then
                    ' The +1 counts the separating space. Empty words produced by consecutive
                    ' spaces never reach this point because of the length check just above.
                    If (LineaDeParrafo.Length + PalabraCompleta.Length + 1) > NumCaracteresEnParrafo Then
                        ' agrega toda la linea al array, resetea y agrega la palabra truncada al siguiente parrafo
                        arResul.Add(LineaDeParrafo)
                        LineaDeParrafo = PalabraCompleta
                    ElseIf LineaDeParrafo.Length = 0 Then
                        LineaDeParrafo = PalabraCompleta
                    Else
                        ' la palabra no sobrepasa el limite, agrega un espacio separador y la palabra
                        LineaDeParrafo = LineaDeParrafo + " " + PalabraCompleta
                    End If
                End If
            Next
            ' si todavia hay texto en el buffer, agrega al array final
            If LineaDeParrafo.Length > 0 Then arResul.Add(LineaDeParrafo)
            Return arResul
        End If
    End Function

    ''' <summary>
    ''' If the text holds Ñ or ñ it is returned completely unchanged, so other accents in it remain.
    ''' Otherwise accents are removed: "Canción" becomes "Cancion". A Nothing argument throws.
    ''' </summary>
    Public Function RemoveDiacritics(ByVal stIn As String) As String
        ' FUNCION PARA QUITAR EL DISENTICIO A UNA CADENA

        If stIn.ToUpper.Contains("Ñ") Then Return stIn

        ' Form D splits each accented letter into its base letter plus a combining mark, so
        ' dropping NonSpacingMark characters removes the accent, and Form C then recomposes what
        ' is left.
        Dim stFormD As String = stIn.Normalize(NormalizationForm.FormD)
        Dim sb As New StringBuilder()
        For ich As Integer = 0 To stFormD.Length - 1
            Dim uc As UnicodeCategory = CharUnicodeInfo.GetUnicodeCategory(stFormD(ich))
            If uc <> UnicodeCategory.NonSpacingMark Then
                sb.Append(stFormD(ich))
            End If
        Next
        Return sb.ToString().Normalize(NormalizationForm.FormC)
    End Function


End Module
