''' <summary>
''' Shows a modal form for viewing, creating, editing and soft-deleting one row of TBL_PROVEEDORES,
''' with every query limited to the logged-in user's ID. Ficha sets the mode in INT_ACCION (1 edits
''' record LID_LOCAL, 2 creates a new one), clears the boxes, loads or pre-numbers the record and
''' then shows the form. The field LID_POBLACION carries the town ID between the postcode lookup,
''' CARGAR, GUARDAR_POBLACION and the INSERT or UPDATE built in GUARDAR. Saving runs
''' VALIDAR_CONTROLES first, which may insert province and town rows, then GUARDAR writes the
''' supplier and switches the mode to 1.
''' </summary>
Public Class FRM_PROVEEDORES_DETALLE


    ''' <summary>
    ''' The form is closed by disposing it, the same way it is closed after a save or a delete.
    ''' </summary>
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_PROVEEDORES_DETALLE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load fires when ShowDialog in Ficha first shows the form, so it runs after LIMPIAR and
        ' CARGAR have already filled the boxes.
        ASIGNAR_COLOR_FORM(Me)

        ' Without the PROVEEDORES permission the form disposes itself during load, so the user
        ' never gets to edit anything.
        If Not BLN_SEG(INT_BLNSEG.PROVEEDORES) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' Read-only users lose both save and delete, while the ELIMINARADMIN flag turns off delete
        ' only; CARGAR can also disable save if loading fails.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            CMD_GUARDAR.Enabled = False
            CMD_ELIMINAR.Enabled = False
        End If
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mode of the form: 1 edits the stored record LID_LOCAL and 2 creates a new one; GUARDAR sets
    ''' it to 1 after a successful write.
    ''' </summary>
    Dim INT_ACCION As Integer

    ''' <summary>
    ''' Supplier ID used by CARGAR, by the UPDATE and soft-delete WHERE clauses, and to leave the
    ''' record itself out of the duplicate-code check.
    ''' </summary>
    Dim LID_LOCAL As Long
    ''' <summary>
    ''' Town ID shared by several methods and written as ID_POBLACION; 0 means no town is linked.
    ''' </summary>
    Dim LID_POBLACION As Long = 0

    ''' <summary>
    ''' LIMPIAR runs before loading so text left over from earlier use of the form is not kept;
    ''' ShowDialog comes last and blocks until the form closes.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        LIMPIAR()
        Select Case sACCION
            Case 1
                CARGAR(LID_LOCAL)
            Case 2
                ' A new code is the OBTENER_ID value padded to five digits and locked, e.g. 42
                ' gives "0000042", and Right(…, 5) keeps "00042".
                TXT_CODIGO.Text = Strings.Right("00000" & OBTENER_ID("TBL_PROVEEDORES", "CODIGO").ToString, 5)
                TXT_CODIGO.Enabled = False
                TXT_RAZON_SOCIAL.Focus()
        End Select
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Only the text boxes are cleared; LID_POBLACION keeps whatever value it already had.
    ''' </summary>
    Private Sub LIMPIAR()
        TXT_CODIGO.Text = ""
        TXT_DNI.Text = ""
        TXT_RAZON_SOCIAL.Text = ""
        TXT_NOMBRE_C.Text = ""
        TXT_DOMICILIO.Text = ""
        TXT_CODIGO_POSTAL.Text = ""
        TXT_PROVINCIA.Text = ""
        TXT_POBLACION.Text = ""
        TXT_TELEFONO.Text = ""
        TXT_SMS.Text = ""
        TXT_EMAIL.Text = ""
        TXT_OBSERVACIONES.Text = ""
        TXT_FAX.Text = ""
        TXT_CUENTA.Text = ""
    End Sub

    Private Sub CMD_PRESUPUESTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PRESUPUESTO.Click
        ' Opens FRM_AUX_POBLACIONES modally; nothing is read back from it here.
        FRM_AUX_POBLACIONES.ShowDialog()
    End Sub

    ''' <summary>
    ''' When the postcode box loses focus, a valid postcode is looked up among the user's
    ''' non-deleted towns and the newest match (highest ID) fills the province and town boxes.
    ''' </summary>
    Private Sub TXT_CODIGO_POSTAL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_CODIGO_POSTAL.Leave
        Dim stSQL As String = ""
        If TXT_CODIGO_POSTAL.Text = "" Then Exit Sub
        ' Or evaluates both tests; "2800" is rejected for length, while six or more digits pass
        ' this check.
        If Not IsNumeric(TXT_CODIGO_POSTAL.Text) Or TXT_CODIGO_POSTAL.Text.Length < 5 Then
            MsgBox("EL CAMPO CODIGO POSTAL DEBE SER NUMERICO Y DE 5 CIFRAS ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_CODIGO_POSTAL.Focus()
        Else
            stSQL = "SELECT TOP 1 ID FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 "
            stSQL += " AND ID_USUARIO = " & LID_LOGIN
            stSQL += " AND CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2)
            stSQL += " ORDER BY ID DESC"
            ' Overwrites the shared town ID, so a postcode with no match leaves a value that is
            ' not positive and the boxes stay as typed.
            LID_POBLACION = LNG_SCALAR(stSQL, "", "")
            If LID_POBLACION > 0 Then CARGAR_POBLACION(LID_POBLACION)
        End If
    End Sub
    ''' <summary>
    ''' The parameter hides the field of the same name. The province ID is read first, and the three
    ''' boxes are filled only if it is positive, so an unknown town leaves the boxes as they were.
    ''' </summary>
    Private Sub CARGAR_POBLACION(ByVal LID_POBLACION As Long)
        Dim LID_PROVINCIA As Long
        LID_PROVINCIA = LNG_SCALAR("SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        If LID_PROVINCIA > 0 Then
            TXT_CODIGO_POSTAL.Text = STR_SCALAR("SELECT CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID_POBLACION, "", "")
            TXT_PROVINCIA.Text = STR_SCALAR("SELECT PROVINCIA FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID_PROVINCIA, "", "")
            TXT_POBLACION.Text = STR_SCALAR("SELECT POBLACION FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID_POBLACION, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Finds or creates the province, then finds or creates the town under it, and returns the town
    ''' ID. It returns 0 if any of the three boxes is empty or a write fails. It also assigns the
    ''' LID_POBLACION field directly, because no local of that name is declared here.
    ''' </summary>
    Private Function GUARDAR_POBLACION() As Long
        Dim sSQL As String = ""
        Dim LID_PROVINCIA As Long
        If TXT_PROVINCIA.Text = "" Then Return 0
        If TXT_POBLACION.Text = "" Then Return 0
        If TXT_CODIGO_POSTAL.Text = "" Then Return 0

        sSQL = "SELECT ID FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND PROVINCIA = " & SQL_FORMATO(TXT_PROVINCIA.Text, 6, 2)
        LID_PROVINCIA = LNG_SCALAR(sSQL, "", "")
        ' The province is looked up by its exact name; if it is not found, a new province row is
        ' inserted and LID_PROVINCIA keeps the OBTENER_ID value for the town lookup and insert
        ' below.
        If LID_PROVINCIA = 0 Then
            LID_PROVINCIA = OBTENER_ID("TBL_AUX_PROVINCIAS", "ID")
            sSQL = "INSERT INTO TBL_AUX_PROVINCIAS (ID_USUARIO, PROVINCIA, ELIMINADO) VALUES (" & LID_LOGIN & "," & SQL_FORMATO(TXT_PROVINCIA.Text, 6, 2) & ",0)"
            If Not SQL_QUERY(sSQL, "", "") Then
                MsgBox("ERROR INSERTANDO LOS DATOS")
                Return 0
            End If
        End If


        ' A town matches only if its postcode, province ID and name all equal the boxes; otherwise
        ' a new town row is inserted.
        sSQL = "SELECT ID FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2)
        sSQL += " AND ID_PROVINCIA = " & LID_PROVINCIA
        sSQL += " AND POBLACION = " & SQL_FORMATO(TXT_POBLACION.Text, 6, 2)
        LID_POBLACION = LNG_SCALAR(sSQL, "", "")
        If LID_POBLACION = 0 Then
            LID_POBLACION = OBTENER_ID("TBL_AUX_POBLACIONES", "ID")
            sSQL = "INSERT INTO TBL_AUX_POBLACIONES (ID_PROVINCIA, ID_USUARIO, POBLACION, CODIGO_POSTAL, ELIMINADO)"
            sSQL += " VALUES (" & LID_PROVINCIA & "," & LID_LOGIN & ","
            sSQL += SQL_FORMATO(TXT_POBLACION.Text, 6, 2) & ","
            sSQL += SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2) & ",0)"
            If Not SQL_QUERY(sSQL, "", "") Then
                MsgBox("ERROR INSERTANDO LOS DATOS")
                Return 0
            End If
        Else
            ' For an existing town, the stored province is compared and the row is moved to
            ' LID_PROVINCIA if they differ.
            sSQL = "SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID_POBLACION
            If LNG_SCALAR(sSQL, "", "") <> LID_PROVINCIA Then
                sSQL = "UPDATE TBL_AUX_POBLACIONES SET ID_PROVINCIA = " & LID_PROVINCIA
                sSQL += " WHERE ID = " & LID_POBLACION & " AND ID_USUARIO = " & LID_LOGIN
                If Not SQL_QUERY(sSQL, "", "") Then
                    MsgBox("ERROR ACTUALIZANDO LOS DATOS")
                    Return 0
                End If
            End If
        End If

        Return LID_POBLACION

    End Function

    Private Sub TXT_DNI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_DNI.KeyPress
        ' Allows digits, ASCII letters, backspace (Chr(8)) and ")"; any other key has its KeyChar
        ' replaced with the empty string.
        If Not (e.KeyChar >= "0" And e.KeyChar <= "9") And Not (e.KeyChar >= "A" And e.KeyChar <= "Z") And Not (e.KeyChar >= "a" And e.KeyChar <= "z") And Not (e.KeyChar = Chr(08)) And Not (e.KeyChar = ")") Then e.KeyChar = ""
    End Sub

    Private Sub TXT_DNI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_DNI.Leave
        ' Only exactly eight numeric characters are passed to TRATAR_DNI, e.g. "12345678" is,
        ' while "1234567A" and "1234567" are left as typed.
        If TXT_DNI.Text.Length = 8 And IsNumeric(Me.TXT_DNI.Text) Then TXT_DNI.Text = TRATAR_DNI(Me.TXT_DNI.Text)
    End Sub

    Private Sub TXT_EMAIL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_EMAIL.KeyPress
        ' Allows digits, the range "@" to "Z" (which takes in "@" and uppercase letters),
        ' lowercase letters, "-", ".", "_", backspace and Enter (Chr(13)).
        If (e.KeyChar >= "0" And e.KeyChar <= "9") Then
            Exit Sub
        ElseIf (e.KeyChar >= "@" And e.KeyChar <= "Z") Then
            Exit Sub
        ElseIf (e.KeyChar >= "a" And e.KeyChar <= "z") Then
            Exit Sub
        ElseIf e.KeyChar = "-" Or e.KeyChar = "." Or e.KeyChar = "_" Or e.KeyChar = Chr(08) Or e.KeyChar = Chr(13) Or e.KeyChar = Chr(13) Then
            Exit Sub
        Else
            e.KeyChar = ""
        End If
    End Sub

    Private Sub TXT_EMAIL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_EMAIL.Leave
        ' An empty email is accepted; an invalid one shows a message and puts focus back on the
        ' box.
        If TXT_EMAIL.Text = "" Then Exit Sub
        If Not COMPROBAR_MAIL(TXT_EMAIL.Text) Then
            MsgBox("EL CAMPO EMAIL ES INCORRECTO")
            TXT_EMAIL.Focus()
        End If
    End Sub

    ' ****************************************************************************************************************************************************************
    ' CARGAR contenido
    ' ****************************************************************************************************************************************************************
    Private Sub CARGAR(ByVal LID As Long)
        ' The record is fetched through the Services.asmx web service at STR_SERVIDOR, using
        ' STR_TOKEN and STR_BD, and limited to the logged-in user. If no row comes back, the boxes
        ' stay as LIMPIAR left them.
        Dim sSQL As String
        sSQL = "SELECT * FROM TBL_PROVEEDORES WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN

        Dim ws As SoldaVioWs.Services = Nothing
        Dim drDataReader As DataTableReader = Nothing
        Try
            ws = New SoldaVioWs.Services
            Dim dtDataTable As DataTable
            ws.Url = STR_SERVIDOR & "/Services.asmx"
            dtDataTable = ws.DB_DATATABLE(sSQL, STR_TOKEN, STR_BD)
            drDataReader = dtDataTable.CreateDataReader
            ' Each row read overwrites the boxes, so the last row wins; matching by ID is expected
            ' to give at most one row.
            While drDataReader.Read
                TXT_CODIGO.Text = STR_FORMATO(drDataReader("CODIGO").ToString.Trim, 6, 2)
                TXT_DNI.Text = STR_FORMATO(drDataReader("DNI").ToString.Trim, 6, 2)
                TXT_RAZON_SOCIAL.Text = STR_FORMATO(drDataReader("RAZON_SOCIAL").ToString.Trim, 6, 2)
                TXT_NOMBRE_C.Text = STR_FORMATO(drDataReader("NOMBRE_C").ToString.Trim, 6, 2)
                TXT_DOMICILIO.Text = STR_FORMATO(drDataReader("DOMICILIO").ToString.Trim, 6, 2)
                ' The town ID is stored before CARGAR_POBLACION fills the postcode, province and
                ' town boxes from it, so a later save keeps the same link.
                LID_POBLACION = LNG_FILTRO(drDataReader("ID_POBLACION").ToString)
                If LID_POBLACION > 0 Then CARGAR_POBLACION(LID_POBLACION)
                TXT_TELEFONO.Text = STR_FORMATO(drDataReader("TELEFONO").ToString.Trim, 6, 2)
                TXT_SMS.Text = STR_FORMATO(drDataReader("MOVIL").ToString.Trim, 6, 2)
                TXT_EMAIL.Text = STR_FORMATO(drDataReader("EMAIL").ToString.Trim, 6, 2)
                TXT_OBSERVACIONES.Text = STR_FORMATO(drDataReader("OBSERVACIONES").ToString.Trim, 6, 2)
                TXT_FAX.Text = STR_FORMATO(drDataReader("FAX").ToString.Trim, 6, 2)
                TXT_CUENTA.Text = STR_FORMATO(drDataReader("CUENTA").ToString.Trim, 6, 2)
            End While
            ' ws is set to Nothing so the Finally block does not dispose it a second time; the
            ' reader is closed again in Finally, which also covers the error path.
            drDataReader.Close()
            ws.Dispose()
            ws = Nothing

        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS: " & ex.Message, MsgBoxStyle.Exclamation)
            ' Save is disabled after a load error, so a half-filled form cannot be written back
            ' over the stored record.
            CMD_GUARDAR.Enabled = False
        Finally
            If drDataReader IsNot Nothing Then drDataReader.Close()
            If ws IsNot Nothing Then ws.Dispose()
        End Try

    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' The form closes only if validation and the write both succeed; VALIDAR_CONTROLES may
        ' already have inserted province or town rows even if GUARDAR then fails.
        If VALIDAR_CONTROLES() Then If GUARDAR() Then Me.Dispose()
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        ' In new mode nothing is stored yet, so delete just closes the form. In edit mode the row
        ' is only flagged ELIMINADO = 1 after a Yes answer; No and Cancel do nothing.
        Select Case INT_ACCION
            Case 2
                Me.Dispose()
            Case 1
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    Dim sSQL As String
                    sSQL = "UPDATE TBL_PROVEEDORES SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

                    If SQL_QUERY(sSQL, "", "") Then
                        Me.Dispose()
                    Else
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
                    End If
                End If
            Case Else

        End Select
    End Sub


    ''' <summary>
    ''' Builds an INSERT (mode 2) or an UPDATE of LID_LOCAL (mode 1) from the boxes, with
    ''' LID_POBLACION added as a bare number, and returns False if SQL_QUERY fails.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim sSQL As String = ""
        Select Case INT_ACCION
            Case 2
                sSQL = "INSERT INTO TBL_PROVEEDORES (ID_USUARIO, CODIGO, DNI, RAZON_SOCIAL, NOMBRE_C, DOMICILIO, "
                sSQL += " ID_POBLACION, TELEFONO, MOVIL, FAX, CUENTA, EMAIL, OBSERVACIONES, ELIMINADO)"
                sSQL += " VALUES (" & LID_LOGIN & ","
                sSQL += SQL_FORMATO(TXT_CODIGO.Text, 6, 2) & ","
                sSQL += SQL_FORMATO(TXT_DNI.Text, 6, 2) & ","
                sSQL += SQL_FORMATO(TXT_RAZON_SOCIAL.Text, 6, 2) & ","
                sSQL += SQL_FORMATO(TXT_NOMBRE_C.Text, 6, 2) & ","
                sSQL += SQL_FORMATO(TXT_DOMICILIO.Text, 6, 2) & ","
                sSQL += LID_POBLACION & ","
                sSQL += SQL_FORMATO(TXT_TELEFONO.Text, 6, 2) & ","
                sSQL += SQL_FORMATO(TXT_SMS.Text, 6, 2) & ","
                sSQL += SQL_FORMATO(TXT_FAX.Text, 6, 2) & ","
                sSQL += SQL_FORMATO(TXT_CUENTA.Text, 6, 2) & ","
                sSQL += SQL_FORMATO(TXT_EMAIL.Text, 6, 2) & ","
                sSQL += SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2) & ",0)"

            Case 1
                sSQL = "UPDATE TBL_PROVEEDORES"
                sSQL += " SET CODIGO = " & SQL_FORMATO(TXT_CODIGO.Text, 6, 2)
                sSQL += ", DNI = " & SQL_FORMATO(TXT_DNI.Text, 6, 2)
                sSQL += " ,RAZON_SOCIAL = " & SQL_FORMATO(TXT_RAZON_SOCIAL.Text, 6, 2)
                sSQL += " ,NOMBRE_C = " & SQL_FORMATO(TXT_NOMBRE_C.Text, 6, 2)
                sSQL += " ,DOMICILIO = " & SQL_FORMATO(TXT_DOMICILIO.Text, 6, 2)
                sSQL += " ,ID_POBLACION = " & LID_POBLACION
                sSQL += " ,TELEFONO = " & SQL_FORMATO(TXT_TELEFONO.Text, 6, 2)
                sSQL += " ,MOVIL = " & SQL_FORMATO(TXT_SMS.Text, 6, 2)
                sSQL += " ,FAX = " & SQL_FORMATO(TXT_FAX.Text, 6, 2)
                sSQL += " ,CUENTA = " & SQL_FORMATO(TXT_CUENTA.Text, 6, 2)
                sSQL += " ,EMAIL = " & SQL_FORMATO(TXT_EMAIL.Text, 6, 2)
                sSQL += " ,OBSERVACIONES = " & SQL_FORMATO(TXT_OBSERVACIONES.Text, 6, 2)
                sSQL += " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        End Select
        If Not SQL_QUERY(sSQL, "", "") Then Return False
        ' After a successful write the form is treated as holding a stored record, so a second
        ' save runs the UPDATE branch.
        INT_ACCION = 1
        Return True

    End Function

    ''' <summary>
    ''' Checks the code, the company name, the email and the location, in that order; the first
    ''' failure shows a message, focuses the box and returns False.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        Dim sSQL As String = ""
        If TXT_CODIGO.Text = "" Then
            MsgBox("EL CAMPO CODIGO DEL PROVEEDOR NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_CODIGO.Focus()
            Return False
        Else
            ' Pads or trims the code to five characters, e.g. "7" becomes "00007" and "123456"
            ' becomes "23456".
            TXT_CODIGO.Text = Strings.Right("00000" & TXT_CODIGO.Text, 5)
            sSQL = "SELECT ID FROM TBL_PROVEEDORES WHERE ELIMINADO = 0 AND CODIGO = " & SQL_FORMATO(TXT_CODIGO.Text, 6, 2) & " AND ID_USUARIO = " & LID_LOGIN
            ' In edit mode the record's own ID is left out, so keeping its current code is not a
            ' clash.
            If INT_ACCION = 1 Then sSQL += " AND ID <> " & LID_LOCAL
            If LNG_SCALAR(sSQL, "", "") > 0 Then
                Select Case INT_ACCION
                    Case 2
                        ' In new mode a taken code is silently replaced by a fresh OBTENER_ID
                        ' value and validation goes on; in edit mode it is an error.
                        TXT_CODIGO.Text = Strings.Right("00000" & OBTENER_ID("TBL_PROVEEDORES", "CODIGO").ToString, 5)
                    Case 1
                        MsgBox("YA EXISTE UN PROVEEDOR CON ESTE CÓDIGO")
                        TXT_CODIGO.Focus()
                        Return False
                End Select
            End If

            If TXT_RAZON_SOCIAL.Text = "" Then
                MsgBox("EL CAMPO RAZON SOCIAL DEL PROVEEDOR NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
                TXT_RAZON_SOCIAL.Focus()
                Return False
            End If

            'si hay emal lo comprobamos
            If TXT_EMAIL.Text <> "" Then
                If Not COMPROBAR_MAIL(TXT_EMAIL.Text) Then
                    MsgBox("EL CAMPO EMAIL ES INCORRECTO")
                    TXT_EMAIL.Focus()
                    Return False
                End If
            End If

            'Comprobar que tenemos la provincia, poblacion, codigo postal
            If TXT_PROVINCIA.Text <> "" And TXT_POBLACION.Text <> "" And TXT_CODIGO_POSTAL.Text <> "" Then
                LID_POBLACION = GUARDAR_POBLACION()
                If LID_POBLACION = 0 Then
                    MsgBox("DEBE INTRODUCIR LA POBLACION, PROVINCIA Y CODIGO POSTAL ... ", MsgBoxStyle.Exclamation)
                    TXT_CODIGO_POSTAL.Focus()
                    Return False
                End If
            ElseIf TXT_PROVINCIA.Text = "" And TXT_POBLACION.Text = "" And TXT_CODIGO_POSTAL.Text = "" Then
                LID_POBLACION = 0
            End If

            Return True

        End If

    End Function

    Private Sub TXT_CODIGO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_CODIGO.KeyPress
        ' Allows digits, backspace and Chr(3), which is Ctrl+C.
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Chr(08) And Not e.KeyChar = Chr(03) Then e.KeyChar = ""
    End Sub

    Private Sub TXT_CODIGO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_CODIGO.Leave
        ' Runs on every leave, so an emptied box becomes "00000" and then passes the empty-code
        ' check in VALIDAR_CONTROLES.
        TXT_CODIGO.Text = Strings.Right("00000" & TXT_CODIGO.Text, 5)
    End Sub

    Private Sub TXT_DTO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Turns "." into ",", and allows digits, backspace, Ctrl+C and a single comma that cannot
        ' be the first character, e.g. "12,5" is allowed and ",5" or "1,2,3" are not.
        If e.KeyChar = "." Then e.KeyChar = ","
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = Chr(08) And Not e.KeyChar = "," And Not e.KeyChar = Chr(03) Then e.KeyChar = ""
        If e.KeyChar = "," Then
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
            If InStr(CType(sender, TextBox).Text, ",") > 0 Then e.KeyChar = ""
        End If
    End Sub


End Class
