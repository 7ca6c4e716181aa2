''' <summary>
''' Registers a new company account or edits the logged-in one, depending on whether the global
''' LID_LOGIN is zero. On load, an existing account is read into the controls through the web
''' service and the login database. The postal-code, DNI and email handlers check or normalise input
''' as the user leaves each field. Saving runs VALIDAR_CONTROLES first, which also resolves or
''' creates the province and town rows and leaves their ID in LID_POBLACION. It then runs GUARDAR,
''' which either updates the record or inserts it together with copies of the template rows owned by
''' user 0.
''' </summary>
Public Class FRM_EMPRESA
    ''' <summary>
    ''' Town ID shared by the load, postal-code lookup and save paths. A value of 0 means no town is
    ''' resolved, and VALIDAR_CONTROLES overwrites it before every save.
    ''' </summary>
    Dim LID_POBLACION As Long = 0
    ''' <summary>
    ''' Default culture code written to PAIS. VALIDAR_CONTROLES replaces it with the current
    ''' culture's LCID and keeps this value if reading that fails.
    ''' </summary>
    Dim LID_LCID As Long = 3082

    Private Sub CMD_SALIR_Click(sender As Object, e As EventArgs) Handles CMD_SALIR.Click
        ' Closes the form without saving, so nothing entered is written anywhere.
        Me.Dispose()
    End Sub

    Private Sub FRM_EMPRESA_Load(sender As Object, e As EventArgs) Handles Me.Load

        ASIGNAR_COLOR_FORM(Me)

        ' The activity list must be filled before CARGAR runs, so that setting SelectedValue there
        ' can find a matching item.
        LLENAR_COMBO(CMB_ACTIVIDAD, _
        "SELECT * FROM TBL_AUX_ACTIVIDADES ORDER BY ID", "ACTIVIDAD", "ID")

        TXT_USUARIO.Select()
        TXT_USUARIO.Focus()

        ' A positive LID_LOGIN means an existing account is being edited. A value of 0 leaves the
        ' form empty for a new registration.
        If LID_LOGIN > 0 Then
            CARGAR()

            ' The user name cannot be changed once registered, and the password box is editable
            ' only with the admin flag. Read-only sessions also lose the save button.
            TXT_USUARIO.Enabled = False
            TXT_CONTRASEÑA.Enabled = BLN_SEG(INT_BLNSEG.ADMIN)
            If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
                CMD_GUARDAR.Enabled = False
            End If
        End If
    End Sub

    Private Sub CMB_ACTIVIDAD_SelectedValueChanged(sender As Object, e As EventArgs) Handles CMB_ACTIVIDAD.SelectedValueChanged
        ' Also fires when CARGAR sets SelectedValue, so the membership-number field follows the
        ' stored activity on load and not only when the user picks one.
        Select Case COMBO_FORMATO(CMB_ACTIVIDAD)
            Case 3 'con esta actividad mostramos el campo de colegiado, si no lo ocultamos
                TXT_COLEGIADO.Visible = True
                LBL_COLEGIADO.Visible = True
            Case Else
                TXT_COLEGIADO.Visible = False
                LBL_COLEGIADO.Visible = False
        End Select
    End Sub

    Private Sub CARGAR()
        Dim STR_SQL As String = "SELECT * FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
        Try

            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"

            ' Company data comes from the main database through the web service, while the user
            ' name and password below are read directly from the login database.
            Dim DTM_CONTROL As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)

            Dim DTR_CONTROL As DataTableReader = DTM_CONTROL.CreateDataReader
            While DTR_CONTROL.Read()
                TXT_USUARIO.Text = STR_SCALAR("SELECT USUARIO FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)
                TXT_CONTRASEÑA.Text = STR_SCALAR("SELECT CONTRASEÑA FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)
                ' The confirmation box gets the same stored password, so an untouched form passes
                ' the match check in VALIDAR_CONTROLES.
                TXT_CONFIRMAR.Text = STR_SCALAR("SELECT CONTRASEÑA FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)
                TXT_NOMBRE.Text = STR_FORMATO(DTR_CONTROL("NOMBRE").ToString.Trim, 6, 2)
                TXT_DNI.Text = STR_FORMATO(DTR_CONTROL("NIF").ToString.Trim, 6, 2)
                CMB_EMPLEADOS.Text = STR_FORMATO(DTR_CONTROL("EMPLEADOS").ToString.Trim, 7, 2)
                CMB_ACTIVIDAD.SelectedValue = STR_FILTRO(DTR_CONTROL("ACTIVIDAD").ToString.Trim)
                TXT_GERENTE.Text = STR_FORMATO(DTR_CONTROL("GERENTE").ToString.Trim, 6, 2)
                TXT_COLEGIADO.Text = STR_FORMATO(DTR_CONTROL("COLEGIADO").ToString.Trim, 6, 2)
                TXT_DOMICILIO.Text = STR_FORMATO(DTR_CONTROL("DIRECCION").ToString.Trim, 6, 2)
                ' A town ID of 0 skips CARGAR_POBLACION, leaving the postal code, province and
                ' town boxes blank.
                LID_POBLACION = LNG_FILTRO(DTR_CONTROL("ID_POBLACION").ToString)
                If LID_POBLACION > 0 Then CARGAR_POBLACION(LID_POBLACION)
                TXT_TELEFONO.Text = STR_FORMATO(DTR_CONTROL("TELEFONO").ToString.Trim, 6, 2)
                TXT_MOVIL.Text = STR_FORMATO(DTR_CONTROL("MOVIL").ToString.Trim, 6, 2)
                TXT_EMAIL.Text = STR_FORMATO(DTR_CONTROL("EMAIL").ToString.Trim, 6, 2)
            End While
            DTR_CONTROL.Close()
            WS.Dispose()
            WS = Nothing

        Catch ex As Exception
            ' Any failure while loading disables saving, so a partly filled form cannot be written
            ' back over the stored record.
            MsgBox("ERROR CARGANDO LOS DATOS: " & ex.Message, MsgBoxStyle.Exclamation)
            CMD_GUARDAR.Enabled = False
        End Try

    End Sub

    Private Sub TXT_CODIGO_POSTAL_Leave(sender As Object, e As EventArgs) Handles TXT_CODIGO_POSTAL.Leave
        Dim STR_SQL As String = ""
        ' An empty postal code is allowed here; GUARDAR_POBLACION rejects it at save time.
        If TXT_CODIGO_POSTAL.Text = "" Then Exit Sub
        ' Example: '2800' fails the length test and keeps focus in the box, while '28001' passes.
        ' Longer numeric values also pass.
        If Not IsNumeric(TXT_CODIGO_POSTAL.Text) Or TXT_CODIGO_POSTAL.Text.Length < 5 Then
            MsgBox("EL CAMPO CODIGO POSTAL DEBE SER NUMERICO Y DE 5 CIFRAS ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_CODIGO_POSTAL.Focus()
            Exit Sub
        End If

        ' Picks the newest non-deleted town of this user with that postal code, meaning the one
        ' with the highest ID. With no match, LID_POBLACION becomes 0 and the province and town
        ' boxes keep whatever they held.
        STR_SQL = "SELECT TOP 1 ID FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 "
        STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
        STR_SQL &= " AND CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2)
        STR_SQL &= " ORDER BY ID DESC"
        LID_POBLACION = LNG_SCALAR(STR_SQL, "", "")
        If LID_POBLACION > 0 Then CARGAR_POBLACION(LID_POBLACION)
    End Sub

    ''' <summary>
    ''' The parameter hides the field of the same name, so this method only reads the ID and never
    ''' changes the form's town ID.
    ''' </summary>
    Private Sub CARGAR_POBLACION(LID_POBLACION As Long)
        Dim LID_PROVINCIA As Long = LNG_SCALAR("SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        ' Nothing is filled when the town has no province ID or does not exist, since both cases
        ' give 0.
        If LID_PROVINCIA > 0 Then
            TXT_CODIGO_POSTAL.Text = STR_SCALAR("SELECT CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID_POBLACION, "", "")
            TXT_PROVINCIA.Text = STR_SCALAR("SELECT PROVINCIA FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID_PROVINCIA, "", "")
            TXT_POBLACION.Text = STR_SCALAR("SELECT POBLACION FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID_POBLACION, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Finds or creates the province and town rows for the three address boxes and returns the town
    ''' ID, also storing it in LID_POBLACION. Returns 0 when any box is empty or a write fails,
    ''' which VALIDAR_CONTROLES reports as missing address data.
    ''' </summary>
    Private Function GUARDAR_POBLACION() As Long
        Dim LID_PROVINCIA As Long
        Dim STR_SQL As String = ""

        If TXT_PROVINCIA.Text = "" Then
            Return 0
        End If

        If TXT_POBLACION.Text = "" Then
            Return 0
        End If

        If TXT_CODIGO_POSTAL.Text = "" Then
            Return 0
        End If

        Dim LID_USUARIO As Long = LID_LOGIN
        ' During a new registration no account exists yet, so the owner ID comes from OBTENER_ID
        ' on TBL_DATOS_CONTROL. GUARDAR later makes the same call for the new account's ID, and
        ' both rely on getting the same value.
        If LID_USUARIO = 0 Then
            LID_USUARIO = OBTENER_ID("TBL_DATOS_CONTROL", "ID")
        End If

        ' Provinces are matched by exact name per owner, so a different spelling creates a second
        ' province row.
        STR_SQL = "SELECT ID FROM TBL_AUX_PROVINCIAS WHERE PROVINCIA = " & SQL_FORMATO(TXT_PROVINCIA.Text, 6, 2) & " AND ID_USUARIO = " & LID_USUARIO
        LID_PROVINCIA = LNG_SCALAR(STR_SQL, "", "")

        If LID_PROVINCIA = 0 Then
            ' This ID is used without being read back after the insert. The town lookup and insert
            ' below take it as ID_PROVINCIA.
            LID_PROVINCIA = OBTENER_ID("TBL_AUX_PROVINCIAS", "ID")
            STR_SQL = "INSERT INTO TBL_AUX_PROVINCIAS (ID_USUARIO, PROVINCIA, ELIMINADO) VALUES " _
            & "(" & LID_USUARIO & "," _
            & SQL_FORMATO(TXT_PROVINCIA.Text, 6, 2) & ",0)"
            If Not SQL_QUERY(STR_SQL, "", "") Then
                MsgBox("ERROR INSERTANDO LOS DATOS", MsgBoxStyle.OkOnly)
                Return 0
            End If
        End If

        ' A town is reused only when postal code, province and name all match. Changing any of
        ' them creates a new row rather than editing the old one.
        STR_SQL = "SELECT ID FROM TBL_AUX_POBLACIONES WHERE CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2)
        STR_SQL &= " AND ID_PROVINCIA = " & LID_PROVINCIA
        STR_SQL &= " AND POBLACION = " & SQL_FORMATO(TXT_POBLACION.Text, 6, 2)
        STR_SQL &= " AND ID_USUARIO = " & LID_USUARIO
        LID_POBLACION = LNG_SCALAR(STR_SQL, "", "")

        If LID_POBLACION = 0 Then
            LID_POBLACION = OBTENER_ID("TBL_AUX_POBLACIONES", "ID")
            STR_SQL = "INSERT INTO TBL_AUX_POBLACIONES (ID_PROVINCIA, ID_USUARIO, POBLACION, CODIGO_POSTAL, ELIMINADO)"
            STR_SQL &= " VALUES (" & LID_PROVINCIA & "," & LID_USUARIO & ","
            STR_SQL &= SQL_FORMATO(TXT_POBLACION.Text, 6, 2) & ","
            STR_SQL &= SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2) & ",0)"
            If Not SQL_QUERY(STR_SQL, "", "") Then
                MsgBox("ERROR INSERTANDO LOS DATOS", MsgBoxStyle.OkOnly)
                Return 0
            End If
        Else
            ' Rewrites the town's province only when the stored one differs from the resolved one.
            STR_SQL = "SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION & " AND ID_USUARIO = " & LID_USUARIO
            Dim LID_PROVINCIA_ANTERIOR As Long = LNG_SCALAR(STR_SQL, "", "")
            If LID_PROVINCIA_ANTERIOR <> LID_PROVINCIA Then
                STR_SQL = "UPDATE TBL_AUX_POBLACIONES SET ID_PROVINCIA = " & LID_PROVINCIA
                STR_SQL &= " WHERE ID = " & LID_POBLACION & " AND ID_USUARIO = " & LID_USUARIO
                If Not SQL_QUERY(STR_SQL, "", "") Then
                    MsgBox("ERROR ACTUALIZANDO LOS DATOS", MsgBoxStyle.OkOnly)
                    Return 0
                End If
            End If
        End If

        Return LID_POBLACION
    End Function

    Private Sub TXT_DNI_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXT_DNI.KeyPress
        ' Allows digits, ASCII letters, backspace and ')'. Any other key is replaced by Chr(0),
        ' which the TextBox discards.
        If Not (e.KeyChar >= "0" And e.KeyChar <= "9") Then
            If Not (e.KeyChar >= "A" And e.KeyChar <= "Z") Then
                If Not (e.KeyChar >= "a" And e.KeyChar <= "z") Then
                    If e.KeyChar <> vbBack And e.KeyChar <> ")" Then
                        e.KeyChar = Chr(0)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub TXT_DNI_Leave(sender As Object, e As EventArgs) Handles TXT_DNI.Leave
        ' Only an eight-digit entry such as '12345678' is passed to TRATAR_DNI. Values like
        ' '1234567A', or anything of another length, are left unchanged.
        If TXT_DNI.Text.Length = 8 And IsNumeric(TXT_DNI.Text) Then
            TXT_DNI.Text = TRATAR_DNI(TXT_DNI.Text)
        End If
    End Sub

    Private Sub TXT_EMAIL_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXT_EMAIL.KeyPress
        If e.KeyChar >= "0" And e.KeyChar <= "9" Then
            'permitido
        Else

            ' The '@' to 'Z' range covers ASCII 64 to 90, so it admits '@' together with the
            ' capital letters. A key such as '+' falls through every test and is dropped.
            If e.KeyChar >= "@" And e.KeyChar <= "Z" Then
                'permitido
            Else
                If e.KeyChar >= "a" And e.KeyChar <= "z" Then
                    'permitido
                Else
                    If e.KeyChar = "-" Or e.KeyChar = "." Or e.KeyChar = "_" Or e.KeyChar = vbBack Or e.KeyChar = vbCr Or e.KeyChar = vbCr Then
                        ' permitido
                    Else
                        e.KeyChar = Chr(0)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub TXT_EMAIL_Leave(sender As Object, e As EventArgs) Handles TXT_EMAIL.Leave
        ' An empty email passes here; VALIDAR_CONTROLES makes it mandatory at save time.
        If TXT_EMAIL.Text = "" Then Exit Sub
        If COMPROBAR_MAIL(TXT_EMAIL.Text) = False Then
            MsgBox("EL CAMPO EMAIL ES INCORRECTO")
            TXT_EMAIL.Focus()
        End If
    End Sub

    Private Sub CMD_GUARDAR_Click(sender As Object, e As EventArgs) Handles CMD_GUARDAR.Click
        ' Validation must come first because it also creates the province and town rows and sets
        ' LID_POBLACION, which GUARDAR writes into the account.
        If VALIDAR_CONTROLES() = False Then
            Exit Sub
        End If

        If GUARDAR() = False Then
            Exit Sub
        End If
        ' The form closes only after a successful save. On failure it stays open with the entered
        ' data.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Builds one SQL text: an insert batch when LID_LOGIN is 0, otherwise an update of the account
    ''' row. Runs it on the default connection and, on success, copies the activity and employee
    ''' count into globals. Returns False after showing a message if any write fails.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""

        If LID_LOGIN = 0 Then
            STR_SQL = "INSERT INTO TBL_DATOS_CONTROL (NOMBRE, NIF, EMPLEADOS, ACTIVIDAD, GERENTE, COLEGIADO, DIRECCION, ID_POBLACION,"
            STR_SQL &= " TELEFONO, MOVIL, EMAIL, AÑO, FECHA_INSTALACION, FECHA_CADUCIDAD, PAIS, USUARIO, CONTRASEÑA, ETIQUETAS, "
            STR_SQL &= " USUARIOS, CONEXIONES, ELIMINADO)"
            STR_SQL &= " VALUES (" & SQL_FORMATO(TXT_NOMBRE.Text, 6, 2) & ","
            STR_SQL &= SQL_FORMATO(TXT_DNI.Text, 6, 2) & ","
            STR_SQL &= SQL_FORMATO(CMB_EMPLEADOS.Text, 7, 2) & ","
            STR_SQL &= COMBO_FORMATO(CMB_ACTIVIDAD) & ","
            STR_SQL &= SQL_FORMATO(TXT_GERENTE.Text, 6, 2) & ","
            STR_SQL &= SQL_FORMATO(TXT_COLEGIADO.Text, 6, 2) & ","
            STR_SQL &= SQL_FORMATO(TXT_DOMICILIO.Text, 6, 2) & ","
            STR_SQL &= LID_POBLACION & ","
            STR_SQL &= SQL_FORMATO(TXT_TELEFONO.Text, 6, 2) & ","
            STR_SQL &= SQL_FORMATO(TXT_MOVIL.Text, 6, 2) & ","
            STR_SQL &= SQL_FORMATO(TXT_EMAIL.Text, 6, 2) & ","
            STR_SQL &= SQL_FORMATO(Year(Now).ToString, 7, 2) & ","
            ' The installation date is the server's current time and the expiry date is two months
            ' later. AÑO takes the client's current year.
            STR_SQL &= "CURRENT_TIMESTAMP, DATEADD(M,2,CURRENT_TIMESTAMP),"
            STR_SQL &= SQL_FORMATO(LID_LCID, 7, 2) & ","
            STR_SQL &= SQL_FORMATO(TXT_USUARIO.Text, 6, 2) & ","
            ' The literals 1, 2, 3 and 0 fill ETIQUETAS, USUARIOS, CONEXIONES and ELIMINADO, in
            ' that order.
            STR_SQL &= SQL_FORMATO(TXT_CONTRASEÑA.Text, 6, 2) & ",1,2,3,0);"
            ' This ID is not read back after the insert. Every template copy below uses it as
            ' ID_USUARIO, so they rely on it matching the ID the new account row receives.
            Dim LID_USUARIO As Long = OBTENER_ID("TBL_DATOS_CONTROL", "ID")
            ' Each statement copies rows owned by user 0, which act as the template, to the new
            ' owner. Tax and surcharge copies take only non-deleted rows and reset ELIMINADO,
            ' while the others copy ELIMINADO as stored. References get ID_GRUPO 0.
            STR_SQL &= " INSERT INTO TBL_AUX_TIPO_IVA (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) "
            STR_SQL &= " SELECT " & LID_USUARIO & " ,VALOR, DESCRIPCION, DEFECTO, 0 FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = 0 AND ELIMINADO = 0; "
            STR_SQL &= " INSERT INTO TBL_AUX_RECARGO (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) "
            STR_SQL &= " SELECT " & LID_USUARIO & " ,VALOR, DESCRIPCION, DEFECTO, 0 FROM TBL_AUX_RECARGO WHERE ID_USUARIO = 0 AND ELIMINADO = 0; "
            STR_SQL &= " INSERT INTO TBL_CLIENTES (ID_USUARIO, CODIGO, ENVIAR, NOMBRE, APELLIDOS,ID_POBLACION, ELIMINADO) "
            STR_SQL &= " SELECT " & LID_USUARIO & ", CODIGO, ENVIAR, NOMBRE, APELLIDOS,ID_POBLACION, ELIMINADO FROM TBL_CLIENTES WHERE ID_USUARIO = 0; "
            STR_SQL &= " INSERT INTO TBL_DIETARIO_FESTIVOS (ID_USUARIO, FECHA, PROVINCIA, DESCRIPCION, ELIMINADO) "
            STR_SQL &= " SELECT " & LID_USUARIO & ", FECHA, PROVINCIA, DESCRIPCION, ELIMINADO FROM TBL_DIETARIO_FESTIVOS WHERE ID_USUARIO = 0; "
            STR_SQL &= " INSERT INTO TBL_DIETARIO_HORAS (ID_USUARIO, HORA) "
            STR_SQL &= " SELECT " & LID_USUARIO & ", HORA FROM TBL_DIETARIO_HORAS  WHERE ID_USUARIO = 0;"
            STR_SQL &= " INSERT INTO TBL_DIETARIO_UBICACIONES (ID_USUARIO, UBICACION, COLOR, ELIMINADO) "
            STR_SQL &= " SELECT " & LID_USUARIO & ", UBICACION, COLOR, ELIMINADO FROM TBL_DIETARIO_UBICACIONES WHERE ID_USUARIO = 0; "
            STR_SQL &= " INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, DESCRIPCION_CORTA, PRINCIPAL, IVA, MARCA, GRUPO, SSEG, PVC, PVP, ELIMINADO, IMAGEN, PRODUCTO) "
            STR_SQL &= " SELECT  " & LID_USUARIO & ", 0, CODIGO, DESCRIPCION, DESCRIPCION_CORTA, PRINCIPAL, IVA, MARCA, GRUPO, SSEG, PVC, PVP, ELIMINADO, IMAGEN, PRODUCTO "
            STR_SQL &= " FROM TBL_REFERENCIAS WHERE ID_USUARIO = 0;"

        Else

            STR_SQL = "UPDATE TBL_DATOS_CONTROL SET NOMBRE = " & SQL_FORMATO(TXT_NOMBRE.Text, 6, 2) & ","
            STR_SQL &= " NIF = " & SQL_FORMATO(TXT_DNI.Text, 6, 2) & ","
            STR_SQL &= " EMPLEADOS = " & SQL_FORMATO(CMB_EMPLEADOS.Text, 7, 2) & ","
            STR_SQL &= " ACTIVIDAD = " & COMBO_FORMATO(CMB_ACTIVIDAD) & ","
            STR_SQL &= " GERENTE = " & SQL_FORMATO(TXT_GERENTE.Text, 6, 2) & ","
            STR_SQL &= " COLEGIADO = " & SQL_FORMATO(TXT_COLEGIADO.Text, 6, 2) & ","
            STR_SQL &= " DIRECCION = " & SQL_FORMATO(TXT_DOMICILIO.Text, 6, 2) & ","
            STR_SQL &= " ID_POBLACION = " & LID_POBLACION & ","
            STR_SQL &= " TELEFONO = " & SQL_FORMATO(TXT_TELEFONO.Text, 6, 2) & ","
            STR_SQL &= " MOVIL = " & SQL_FORMATO(TXT_MOVIL.Text, 6, 2) & ","
            STR_SQL &= " EMAIL = " & SQL_FORMATO(TXT_EMAIL.Text, 6, 2) & ","
            STR_SQL &= " AÑO = " & SQL_FORMATO(Year(Now).ToString, 7, 2) & ","
            STR_SQL &= " PAIS = " & SQL_FORMATO(LID_LCID, 7, 2) & ","
            ' The user name is not part of the update, in line with the locked TXT_USUARIO box.
            STR_SQL &= " CONTRASEÑA = " & SQL_FORMATO(TXT_CONTRASEÑA.Text, 6, 2)
            STR_SQL &= " WHERE ID = " & LID_LOGIN

            ' When the login data lives in a separate database, the same update runs there first.
            ' If it fails, the main database is left untouched.
            If STR_BD <> STR_BD_LOGIN Then
                If Not SQL_QUERY(STR_SQL, STR_BD_LOGIN, STR_SERVIDOR_LOGIN) Then
                    MsgBox("Error ACTUALIZANDO", MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If

        End If

        ' Runs the insert batch or the update on the default connection. If this fails after a
        ' successful login-database update, the two databases hold different data.
        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("Error ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        End If

        LID_ACTIVIDAD = COMBO_FORMATO(CMB_ACTIVIDAD)
        LID_NUMERO_EMPLEADOS = SQL_FORMATO(CMB_EMPLEADOS.Text, 7, 2)
        Return True
    End Function

    ''' <summary>
    ''' Checks the fields in screen order, focusing the first failing control and returning False
    ''' after its message.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        If TXT_USUARIO.Text.Trim = "" Then
            MsgBox("EL CAMPO USUARIO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_USUARIO.Focus()
            Return False
        End If

        ' Lengths are measured after trimming: '  ana  ' counts 3 characters and is rejected.
        If TXT_USUARIO.Text.Trim.Length < 6 Then
            MsgBox("EL USUARIO DEBE CONTENER ALMENOS 6 CARACTERES")
            TXT_USUARIO.Focus()
            Return False
        End If

        ' The user name is checked for uniqueness only during a new registration, against CS_LOGIN
        ' in the login database.
        If LID_LOGIN = 0 Then
            Dim STR_SQL As String = "SELECT ID FROM CS_LOGIN WHERE USUARIO = " & SQL_FORMATO(TXT_USUARIO.Text, 6, 2)
            If LNG_SCALAR(STR_SQL, STR_BD_LOGIN, STR_SERVIDOR_LOGIN) > 0 Then
                MsgBox("ESTE USUARIO YA ESTA REGISTRADO EN EL SISTEMA. UTILICE OTRO NOMBRE.")
                TXT_USUARIO.Focus()
                Return False
            End If
        End If

        If TXT_CONTRASEÑA.Text.Trim = "" Then
            MsgBox("EL CAMPO CONTRASEÑA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_CONTRASEÑA.Focus()
            Return False
        End If

        If TXT_CONTRASEÑA.Text.Trim.Length < 5 Then
            MsgBox("LA CONTRASEÑA DEBE CONTENER ALMENOS 5 CARACTERES")
            TXT_CONTRASEÑA.Focus()
            Return False
        End If

        If TXT_CONFIRMAR.Text.Trim = "" Then
            MsgBox("EL CAMPO CONFIRMAR CONTRASEÑA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_CONFIRMAR.Focus()
            Return False
        End If

        ' Both values are trimmed before comparing, so 'clave1 ' and 'clave1' count as equal.
        If TXT_CONFIRMAR.Text.Trim <> TXT_CONTRASEÑA.Text.Trim Then
            MsgBox("EL CAMPO CONTRASEÑA Y CONFIRMAR CONTRASEÑA NO COINCIDEN ... ", MsgBoxStyle.Exclamation)
            TXT_CONFIRMAR.Focus()
            Return False
        End If

        If TXT_NOMBRE.Text.Trim = "" Then
            MsgBox("EL CAMPO NOMBRE DE LA EMPRESA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_NOMBRE.Focus()
            Return False
        End If

        If TXT_DNI.Text.Trim = "" Then
            MsgBox("EL CAMPO DNI/NIF NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_DNI.Focus()
            Return False
        End If

        If CMB_EMPLEADOS.Text.Trim = "" Then
            MsgBox("DEBE INTRODUCIR EL NUMERO DE EMPLEADOS ... ", MsgBoxStyle.Exclamation)
            CMB_EMPLEADOS.Focus()
            Return False
        End If

        If COMBO_FORMATO(CMB_ACTIVIDAD) = 0 Then
            MsgBox("INTRODUZCA LA ACTIVIDAD ... ", MsgBoxStyle.Exclamation)
            CMB_ACTIVIDAD.Focus()
            Return False
        End If

        If TXT_DOMICILIO.Text.Trim = "" Then
            MsgBox("EL CAMPO DOMICILIO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_DOMICILIO.Focus()
            Return False
        End If

        ' This step writes to the database before validation finishes. If the mobile or email
        ' checks below fail, any province or town rows created here remain.
        LID_POBLACION = GUARDAR_POBLACION()
        If LID_POBLACION = 0 Then
            MsgBox("DEBE INTRODUCIR LA POBLACION, PROVINCIA Y CODIGO POSTAL ... ", MsgBoxStyle.Exclamation)
            TXT_CODIGO_POSTAL.Focus()
            Return False
        End If

        If TXT_MOVIL.Text.Trim = "" Then
            MsgBox("EL CAMPO TELEFONO MOVIL NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_MOVIL.Focus()
            Return False
        End If

        If TXT_EMAIL.Text.Trim = "" Then
            MsgBox("EL CAMPO EMAIL NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_EMAIL.Focus()
            Return False
        End If

        If COMPROBAR_MAIL(TXT_EMAIL.Text) = False Then
            MsgBox("EL CAMPO EMAIL ES INCORRECTO")
            TXT_EMAIL.Focus()
            Return False
        End If


        Try
            ' Captures the client culture code for PAIS. An exception is ignored and the earlier
            ' value stays.
            LID_LCID = System.Globalization.CultureInfo.CurrentCulture.LCID
        Catch ex As Exception

        End Try

        Return True
    End Function

    Private Sub TXT_EMAIL_KeyDown(sender As Object, e As KeyEventArgs) Handles TXT_EMAIL.KeyDown
        Select Case e.KeyCode
            ' Enter in the email box submits the form exactly like the save button, including
            ' validation.
            Case Keys.Enter
                CMD_GUARDAR_Click(sender, e)
        End Select
    End Sub

    Private Sub CMD_PRESUPUESTO_Click(sender As Object, e As EventArgs) Handles CMD_PRESUPUESTO.Click
        ' Opens the town maintenance window modally. The address boxes on this form are not
        ' refreshed afterwards.
        FRM_AUX_POBLACIONES.ShowDialog()
    End Sub

    Private Sub CMD_VIDEO_Click(sender As Object, e As EventArgs) Handles CMD_VIDEO.Click
        Try
            ' Starting a process with an address as FileName hands it to the shell's default
            ' handler. Any failure is swallowed and nothing is shown.
            Dim miproceso As New Process
            miproceso.StartInfo.FileName = "https://videos.example/ayuda-empresa"
            miproceso.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            miproceso.Start()
        Catch ex As Exception

        End Try

    End Sub
End Class
