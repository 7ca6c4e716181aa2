''' <summary>
''' Registers a new company account from the form's fields and seeds its data. Saving runs
''' VALIDAR_CONTROLES first and then GUARDAR; the form closes only when both succeed. Validation
''' checks each field in turn and, when all pass, records the current culture's LCID in LID_LCID.
''' GUARDAR takes a new user ID, inserts a province and town through GUARDAR_POBLACION, then sends
''' one batch that writes the company row and copies every template row stored under ID_USUARIO = 0
''' to that new ID.
''' </summary>
Public Class FRM_EMPRESA_ALTA
    ''' <summary>
    ''' Kept as the locale value if reading CurrentCulture.LCID throws; it is later written into the
    ''' PAIS column.
    ''' </summary>
    Private LID_LCID As Long = 3082

#Region "PROPIEDADES PUBLICAS"
    ''' <summary>
    ''' Returns the trimmed text, so leading and trailing spaces typed by the user are never part of
    ''' the value.
    ''' </summary>
    ReadOnly Property STR_USUARIO() As String
        Get
            STR_USUARIO = TXT_USUARIO.Text.Trim
        End Get
    End Property
    ReadOnly Property STR_PASSWORD() As String
        Get
            STR_PASSWORD = TXT_CONTRASEÑA.Text.Trim
        End Get
    End Property
#End Region
#Region "BOTONERA"
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    Private Sub FRM_EMPRESA_ALTA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The activity combo shows the ACTIVIDAD column and is ordered by ID; VALIDAR_CONTROLES
        ' later treats a value of 0 from it as "nothing chosen".
        ASIGNAR_COLOR_FORM(Me)

        'Llenamos los combos
        LLENAR_COMBO(CMB_ACTIVIDAD, "SELECT * FROM TBL_AUX_ACTIVIDADES ORDER BY ID", "ACTIVIDAD", "ID")

        ' Select plus Focus puts the caret in the user field when the form opens.
        TXT_USUARIO.Select()
        TXT_USUARIO.Focus()
    End Sub
#End Region

#Region "VALIDACION DE DATOS"
    Private Sub TXT_EMAIL_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_EMAIL.KeyPress
        ' Filters keystrokes: digits, '@' through 'Z' (that is, '@' and capital letters),
        ' lowercase letters, '-', '.', '_', backspace (8) and Enter (13) pass. Any other key is
        ' swallowed by setting KeyChar to Chr(0). For example, '+' is below '@', so it is dropped.
        If Not (e.KeyChar >= "0" And e.KeyChar <= "9") Then
            If Not (e.KeyChar >= "@" And e.KeyChar <= "Z") Then
                If Not (e.KeyChar >= "a" And e.KeyChar <= "z") Then
                    If Not (e.KeyChar = "-" Or e.KeyChar = "." Or e.KeyChar = "_" Or e.KeyChar = Chr(8) Or e.KeyChar = Chr(13) Or e.KeyChar = Chr(13)) Then
                        e.KeyChar = Chr(0)
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub TXT_EMAIL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_EMAIL.Leave
        ' Only a non-empty address is checked here, so the user can leave the field blank;
        ' VALIDAR_CONTROLES rejects an empty address later at save time.
        If Not (TXT_EMAIL.Text = "") Then
            If Not (COMPROBAR_MAIL(TXT_EMAIL.Text)) Then
                MsgBox("EL CAMPO EMAIL ES INCORRECTO")
                TXT_EMAIL.Focus()
            End If
        End If
    End Sub
    Private Sub TXT_EMAIL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_EMAIL.KeyDown
        ' Enter in the email field starts the same save path as the Save button.
        Select Case e.KeyCode
            Case Keys.Return
                CMD_GUARDAR_Click(sender, e)
        End Select
    End Sub
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' Close happens only after a successful insert; after any failed check or failed save the
        ' form stays open with the data intact.
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order; the first failure shows its message, focuses the offending
    ''' control and returns False, so only one problem is reported per attempt.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        If TXT_USUARIO.Text.Trim() = "" Then
            MsgBox("EL CAMPO USUARIO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_USUARIO.Focus()
            Return False
        End If

        ' Lengths are measured after Trim, so " abc12 " counts as 5 characters and is rejected.
        If TXT_USUARIO.Text.Trim().Length < 6 Then
            MsgBox("EL USUARIO DEBE CONTENER ALMENOS 6 CARACTERES")
            TXT_USUARIO.Focus()
            Return False
        End If
        ' The duplicate-name lookup runs only while LID_LOGIN is 0. It queries the login database
        ' and server rather than the default connection; any returned ID above 0 means the name is
        ' taken.
        If LID_LOGIN = 0 Then
            Dim STR_SENTENCIA As String
            STR_SENTENCIA = "SELECT ID FROM CS_LOGIN WHERE USUARIO = " & SQL_FORMATO(TXT_USUARIO.Text, 6, 2)
            If LNG_SCALAR(STR_SENTENCIA, STR_BD_LOGIN, STR_SERVIDOR_LOGIN) > 0 Then
                MsgBox("ESTE USUARIO YA ESTA REGISTRADO EN EL SISTEMA. UTILICE OTRO NOMBRE.")
                TXT_USUARIO.Focus()
                Return False
            End If
        End If
        If TXT_CONTRASEÑA.Text.Trim() = "" Then
            MsgBox("EL CAMPO CONTRASEÑA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_CONTRASEÑA.Focus()
            Return False
        End If
        If TXT_CONTRASEÑA.Text.Trim().Length < 5 Then
            MsgBox("LA CONTRASEÑA DEBE CONTENER ALMENOS 5 CARACTERES")
            TXT_CONTRASEÑA.Focus()
            Return False
        End If
        If TXT_CONFIRMAR.Text.Trim() = "" Then
            MsgBox("EL CAMPO CONFIRMAR CONTRASEÑA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_CONFIRMAR.Focus()
            Return False
        End If
        ' Both fields are trimmed before the comparison, so they match even if they differ only in
        ' surrounding spaces.
        If TXT_CONFIRMAR.Text.Trim() <> TXT_CONTRASEÑA.Text.Trim() Then
            MsgBox("EL CAMPO CONTRASEÑA Y CONFIRMAR CONTRASEÑA NO COINCIDEN ... ", MsgBoxStyle.Exclamation)
            TXT_CONFIRMAR.Focus()
            Return False
        End If
        If TXT_NOMBRE.Text.Trim() = "" Then
            MsgBox("EL CAMPO NOMBRE DE LA EMPRESA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_NOMBRE.Focus()
            Return False
        End If

        ' CDbl turns the combo's value into a number; 0 means no activity was chosen.
        If CDbl(COMBO_FORMATO(CMB_ACTIVIDAD)) = 0 Then
            MsgBox("INTRODUZCA LA ACTIVIDAD ... ", MsgBoxStyle.Exclamation)
            CMB_ACTIVIDAD.Focus()
            Return False
        End If
        If TXT_MOVIL.Text.Trim() = "" Then
            MsgBox("EL CAMPO TELEFONO MOVIL NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_MOVIL.Focus()
            Return False
        End If

        If TXT_EMAIL.Text.Trim() = "" Then
            MsgBox("EL CAMPO EMAIL NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_EMAIL.Focus()
            Return False
        End If
        If Not (COMPROBAR_MAIL(TXT_EMAIL.Text)) Then
            MsgBox("EL CAMPO EMAIL ES INCORRECTO")
            TXT_EMAIL.Focus()
            Return False
        End If
        ' This runs only once every check has passed. If reading the culture throws, LID_LCID
        ' keeps its previous value (3082 at first), and validation still succeeds.
        Try
            LID_LCID = Globalization.CultureInfo.CurrentCulture.LCID
        Catch ex As Exception

        End Try

        Return True
    End Function
#End Region

#Region "GESTION DE DATOS"
    ''' <summary>
    ''' Runs its two inserts immediately, each in its own SQL_QUERY call, before GUARDAR sends its
    ''' batch. Returns the town's ID, or 0 after showing an error; GUARDAR treats 0 as failure.
    ''' </summary>
    Private Function GUARDAR_POBLACION(ByVal LID_USUARIO As Long) As Long
        Dim SENTENCIA As String = ""
        Dim LID_PROVINCIA As Long
        Dim LID_POBLACION As Long

        ' The province ID is fetched before the insert, which does not write an ID column. That
        ' fetched value is what links the town row to the province.
        LID_PROVINCIA = OBTENER_ID("TBL_AUX_PROVINCIAS", "ID")

        SENTENCIA = "INSERT INTO TBL_AUX_PROVINCIAS (ID_USUARIO, PROVINCIA, ELIMINADO) VALUES (" & LID_USUARIO & "," & SQL_FORMATO("MURCIA", 6, 2) & ",0)"

        If Not (SQL_QUERY(SENTENCIA, "", "")) Then
            MsgBox("ERROR INSERTANDO LOS DATOS")
            Return 0
        End If

        LID_POBLACION = OBTENER_ID("TBL_AUX_POBLACIONES", "ID")
        SENTENCIA = "INSERT INTO TBL_AUX_POBLACIONES (ID_PROVINCIA, ID_USUARIO, POBLACION, CODIGO_POSTAL, ELIMINADO)"
        SENTENCIA = SENTENCIA & " VALUES (" & LID_PROVINCIA & "," & LID_USUARIO & ","
        SENTENCIA = SENTENCIA & SQL_FORMATO("MURCIA", 6, 2) & ","
        SENTENCIA = SENTENCIA & SQL_FORMATO("30007", 6, 2) & ",0)"

        If Not (SQL_QUERY(SENTENCIA, "", "")) Then
            MsgBox("ERROR INSERTANDO LOS DATOS")
            Return 0
        End If

        GUARDAR_POBLACION = LID_POBLACION
    End Function
    ''' <summary>
    ''' The company row and all seed copies go in one string, so they are sent to the server in a
    ''' single SQL_QUERY call. Only the province and town rows are written earlier, through
    ''' GUARDAR_POBLACION.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim SENTENCIA As String = ""
        Dim LID_USUARIO As Long
        ' This ID becomes the new account's ID_USUARIO in every copied table and in the province
        ' and town rows.
        LID_USUARIO = OBTENER_ID("TBL_DATOS_CONTROL", "ID")


        LID_ACTIVIDAD = COMBO_FORMATO(CMB_ACTIVIDAD)
        LID_NUMERO_EMPLEADOS = 3

        SENTENCIA = "INSERT INTO TBL_DATOS_CONTROL (NOMBRE, NIF, EMPLEADOS, ACTIVIDAD, GERENTE, COLEGIADO, DIRECCION, ID_POBLACION,"
        SENTENCIA = SENTENCIA & " TELEFONO, MOVIL, EMAIL, AÑO, FECHA_INSTALACION, FECHA_CADUCIDAD, PAIS, USUARIO, CONTRASEÑA, ETIQUETAS, "
        SENTENCIA = SENTENCIA & " USUARIOS, CONEXIONES, ELIMINADO)"
        SENTENCIA = SENTENCIA & " VALUES (" & SQL_FORMATO(TXT_NOMBRE.Text, 6, 2) & ","
        SENTENCIA = SENTENCIA & "'12345678Z'," & LID_NUMERO_EMPLEADOS & "," & LID_ACTIVIDAD & ","
        SENTENCIA = SENTENCIA & "'PRUEBAS','','C/PRUEBAS 1',"
        ' Called partway through building the string because the town ID must be placed into the
        ' VALUES list right here. A 0 stops the save before the batch is sent.
        Dim LID_POBLACION As Long = GUARDAR_POBLACION(LID_USUARIO)
        If LID_POBLACION = 0 Then Return False
        SENTENCIA = SENTENCIA & LID_POBLACION & ",'111111111',"
        SENTENCIA = SENTENCIA & SQL_FORMATO(TXT_MOVIL.Text, 6, 2) & ","
        SENTENCIA = SENTENCIA & SQL_FORMATO(TXT_EMAIL.Text, 6, 2) & ","
        SENTENCIA = SENTENCIA & SQL_FORMATO(Year(Now).ToString(), 7, 2) & ","
        ' FECHA_INSTALACION is the server's current time, and FECHA_CADUCIDAD is two months after
        ' it.
        SENTENCIA = SENTENCIA & "CURRENT_TIMESTAMP, DATEADD(M,2,CURRENT_TIMESTAMP),"
        SENTENCIA = SENTENCIA & SQL_FORMATO(CStr(LID_LCID), 7, 2) & ","
        SENTENCIA = SENTENCIA & SQL_FORMATO(TXT_USUARIO.Text, 6, 2) & ","
        ' The fixed values that follow set ETIQUETAS = 1, USUARIOS = 2, CONEXIONES = 3 and
        ' ELIMINADO = 0.
        SENTENCIA = SENTENCIA & SQL_FORMATO(TXT_CONTRASEÑA.Text, 6, 2) & ",1,2,3,0);"
        '-----------------------------------------------------------------------------------------------
        '                           COPIAMOS LAS TABLAS BASICAS
        '-----------------------------------------------------------------------------------------------
        'TIPO DE IVAs
        SENTENCIA = SENTENCIA & " INSERT INTO TBL_AUX_TIPO_IVA (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) "
        ' VAT and surcharge copies take only non-deleted template rows and reset ELIMINADO to 0.
        ' The other tables copy all template rows and keep their ELIMINADO value.
        SENTENCIA = SENTENCIA & " SELECT " & LID_USUARIO & " ,VALOR, DESCRIPCION, DEFECTO, 0 FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = 0 AND ELIMINADO = 0; "
        'RECARGO EQUIVALENCIA
        SENTENCIA = SENTENCIA & " INSERT INTO TBL_AUX_RECARGO (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) "
        SENTENCIA = SENTENCIA & " SELECT " & LID_USUARIO & " ,VALOR, DESCRIPCION, DEFECTO, 0 FROM TBL_AUX_RECARGO WHERE ID_USUARIO = 0 AND ELIMINADO = 0; "
        'CLIENTES
        SENTENCIA = SENTENCIA & " INSERT INTO TBL_CLIENTES (ID_USUARIO, CODIGO, ENVIAR, NOMBRE, APELLIDOS,ID_POBLACION, ELIMINADO) "
        SENTENCIA = SENTENCIA & " SELECT " & LID_USUARIO & ", CODIGO, ENVIAR, NOMBRE, APELLIDOS,ID_POBLACION, ELIMINADO FROM TBL_CLIENTES WHERE ID_USUARIO = 0; "
        'FESTIVOS
        SENTENCIA = SENTENCIA & " INSERT INTO TBL_DIETARIO_FESTIVOS (ID_USUARIO, FECHA, PROVINCIA, DESCRIPCION, ELIMINADO) "
        SENTENCIA = SENTENCIA & " SELECT " & LID_USUARIO & ", FECHA, PROVINCIA, DESCRIPCION, ELIMINADO FROM TBL_DIETARIO_FESTIVOS WHERE ID_USUARIO = 0; "
        'HORAS DE DIETARIO
        SENTENCIA = SENTENCIA & " INSERT INTO TBL_DIETARIO_HORAS (ID_USUARIO, HORA) "
        SENTENCIA = SENTENCIA & " SELECT " & LID_USUARIO & ", HORA FROM TBL_DIETARIO_HORAS  WHERE ID_USUARIO = 0;"
        'UBICACIONES DIETARIO
        SENTENCIA = SENTENCIA & " INSERT INTO TBL_DIETARIO_UBICACIONES (ID_USUARIO, UBICACION, COLOR, ELIMINADO) "
        SENTENCIA = SENTENCIA & " SELECT " & LID_USUARIO & ", UBICACION, COLOR, ELIMINADO FROM TBL_DIETARIO_UBICACIONES WHERE ID_USUARIO = 0; "
        'REFERENCIAS
        SENTENCIA = SENTENCIA & " INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, DESCRIPCION_CORTA, PRINCIPAL, IVA, MARCA, GRUPO, SSEG, PVC, PVP, ELIMINADO, IMAGEN, PRODUCTO) "
        ' Copied references get ID_GRUPO = 0 instead of the template's group ID.
        SENTENCIA = SENTENCIA & " SELECT  " & LID_USUARIO & ", 0, CODIGO, DESCRIPCION, DESCRIPCION_CORTA, PRINCIPAL, IVA, MARCA, GRUPO, SSEG, PVC, PVP, ELIMINADO, IMAGEN, PRODUCTO "
        SENTENCIA = SENTENCIA & " FROM TBL_REFERENCIAS WHERE ID_USUARIO = 0;"
        ' Empty database and server arguments send the batch over the default connection, not the
        ' login connection used during validation.
        If Not (SQL_QUERY(SENTENCIA, "", "")) Then
            MsgBox("Error dando de alta el usuario", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True
    End Function

#End Region
End Class
