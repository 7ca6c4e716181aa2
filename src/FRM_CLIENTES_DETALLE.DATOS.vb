Partial Public Class FRM_CLIENTES_DETALLE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shapes the record tabs to the business activity in LID_ACTIVIDAD: tabs that do not apply are
    ''' removed, and the remaining grids are resized to fill the space. The points tab is removed
    ''' unless both the user's points right and BLN_PUNTOS hold. When the points tab stays,
    ''' REDIMENSIONAR_PUNTOS places its controls for the same layout.
    ''' </summary>
    Private Sub REDIMENSIONAR_FICHAS()

        If BLN_SEG(INT_BLNSEG.PUNTOS) = False Or BLN_PUNTOS = False Then TAB_FICHAS.TabPages.Remove(TP_PUNTOS)
        Select Case LID_ACTIVIDAD
            ' Activities 2 and 11 differ only in the colour tab, which 11 keeps and resizes. Both
            ' remove the optometry and contact-lens tabs and use 376-pixel grids.
            Case 2
                TAB_FICHAS.TabPages.Remove(TP_COLOR)
                TAB_FICHAS.TabPages.Remove(TP_OPTOMETRIA)
                TAB_FICHAS.TabPages.Remove(TP_LENTILLAS)
                GRID_TICKETS.Height = 376
                GRID_DOCUMENTOS.Height = 414
                GRID_DEUDAS.Height = 376
                GRID_BONOS.Height = 376
                GRID_PIEL.Height = 376
                GRID_MEDIDAS.Height = 376
                GRID_LASER.Height = 376
                GRID_EXPLORACION.Height = 376
                If BLN_SEG(INT_BLNSEG.PUNTOS) = True And BLN_PUNTOS = True Then REDIMENSIONAR_PUNTOS(2)
                GRID_DOCUMENTOS.Height = 344
            Case 11
                TAB_FICHAS.TabPages.Remove(TP_OPTOMETRIA)
                TAB_FICHAS.TabPages.Remove(TP_LENTILLAS)
                GRID_TICKETS.Height = 376
                GRID_DOCUMENTOS.Height = 414
                GRID_DEUDAS.Height = 376
                GRID_BONOS.Height = 376
                GRID_COLOR.Height = 376
                GRID_PIEL.Height = 376
                GRID_MEDIDAS.Height = 376
                GRID_LASER.Height = 376
                GRID_EXPLORACION.Height = 376
                If BLN_SEG(INT_BLNSEG.PUNTOS) = True And BLN_PUNTOS = True Then REDIMENSIONAR_PUNTOS(2)
                GRID_DOCUMENTOS.Height = 344
            ' The debts tab is relabelled Encargos, and the exploration, measurements, skin, laser
            ' and colour tabs are removed. The optometry tab is selected so that it opens first.
            Case 3 'OPTICA - TALLER
                TP_DEUDAS.Text = "Encargos"
                TAB_FICHAS.TabPages.Remove(TP_EXPLORACION)
                TAB_FICHAS.TabPages.Remove(TP_MEDIDAS)
                TAB_FICHAS.TabPages.Remove(TP_PIEL)
                TAB_FICHAS.TabPages.Remove(TP_LASER)
                TAB_FICHAS.TabPages.Remove(TP_COLOR)
                TAB_FICHAS.SelectedTab = TP_OPTOMETRIA
                GRID_TICKETS.Height = 376
                GRID_DOCUMENTOS.Height = 414
                GRID_DEUDAS.Height = 376
                GRID_BONOS.Height = 376
                GRID_OPTOMETRIA.Height = 376
                GRID_LENTILLAS.Height = 376
                If BLN_SEG(INT_BLNSEG.PUNTOS) = True And BLN_PUNTOS = True Then REDIMENSIONAR_PUNTOS(2)
                GRID_DOCUMENTOS.Height = 344
            ' Any other activity keeps only the common tabs, and keeps the colour tab only for
            ' activity 1. Its grids are 21 pixels taller (397 instead of 376), and the points
            ' controls use layout 1.
            Case Else
                If LID_ACTIVIDAD = 1 Then
                    GRID_COLOR.Height = 397
                Else
                    TAB_FICHAS.TabPages.Remove(TP_COLOR)
                End If
                TAB_FICHAS.TabPages.Remove(TP_EXPLORACION)
                TAB_FICHAS.TabPages.Remove(TP_MEDIDAS)
                TAB_FICHAS.TabPages.Remove(TP_PIEL)
                TAB_FICHAS.TabPages.Remove(TP_LASER)
                TAB_FICHAS.TabPages.Remove(TP_OPTOMETRIA)
                TAB_FICHAS.TabPages.Remove(TP_LENTILLAS)
                GRID_TICKETS.Height = 397
                GRID_DOCUMENTOS.Height = 435
                GRID_DEUDAS.Height = 397
                GRID_BONOS.Height = 397
                If BLN_SEG(INT_BLNSEG.PUNTOS) = True And BLN_PUNTOS = True Then REDIMENSIONAR_PUNTOS(1)
                GRID_DOCUMENTOS.Height = 365
        End Select

    End Sub
    ''' <summary>
    ''' Positions the points controls for one of two layouts. Layout 2 moves the labels, date,
    ''' points box and button up 22 pixels and shortens the grid by the same amount (320 to 298).
    ''' Any other value leaves them where they are.
    ''' </summary>
    Private Sub REDIMENSIONAR_PUNTOS(ByVal Lineas As Integer)

        Select Case Lineas
            Case 1
                GRID_PUNTOS.Height = 320
                Label19.Location = New Point(4, 396)
                Label20.Location = New Point(130, 396)
                DTP_FECHA_CANJEAR.Location = New Point(6, 415)
                TXT_PUNTOS.Location = New Point(132, 415)
                CMD_CANJEAR.Location = New Point(343, 407)
            Case 2
                GRID_PUNTOS.Height = 298
                Label19.Location = New Point(4, 374)
                Label20.Location = New Point(130, 374)
                DTP_FECHA_CANJEAR.Location = New Point(6, 393)
                TXT_PUNTOS.Location = New Point(132, 393)
                CMD_CANJEAR.Location = New Point(343, 385)
        End Select

    End Sub
    Private Sub CMD_POBLACIONES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_POBLACIONES.Click

        ' Opens the towns form modally through its default instance. The address fields here are
        ' not refreshed when it closes.
        FRM_AUX_POBLACIONES.ShowDialog()

    End Sub
    Private Sub TXT_CODIGO_POSTAL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_CODIGO_POSTAL.Leave

        Dim STR_SQL As String = ""

        ' An empty code is allowed. Otherwise the code must be numeric and at least five
        ' characters long, and focus returns to the box if it is not.
        If TXT_CODIGO_POSTAL.Text = "" Then Exit Sub
        If IsNumeric(TXT_CODIGO_POSTAL.Text) = False Or TXT_CODIGO_POSTAL.Text.Length < 5 Then
            MsgBox("EL CAMPO CODIGO POSTAL DEBE SER NUMERICO Y DE 5 CIFRAS ", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR: FALTAN DATOS")
            TXT_CODIGO_POSTAL.Focus()
            Exit Sub
        End If

        'PRIMERO BUSCO EL CODIGO POSTAL SOLO
        STR_SQL = "SELECT TOP 1 ID FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 "
        STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
        STR_SQL = STR_SQL & " AND CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2)
        STR_SQL = STR_SQL & " ORDER BY ID DESC"

        ' LID_POBLACION is form-level state that CARGAR and GUARDAR_POBLACION also use, and it is
        ' overwritten with this lookup's result. Only a positive result replaces the typed town
        ' and province.
        LID_POBLACION = LNG_SCALAR(STR_SQL, "", "")

        If LID_POBLACION > 0 Then CARGAR_POBLACION(LID_POBLACION)

    End Sub
    ''' <summary>
    ''' Fills the postal code, province and town from a town ID. The province ID is read without the
    ''' ELIMINADO or user filters, and the method stops if it is not positive. The three text
    ''' lookups do filter on ELIMINADO and on the user.
    ''' </summary>
    Private Sub CARGAR_POBLACION(ByVal LID_POBLACION As Long)

        Dim LID_PROVINCIA As Long

        LID_PROVINCIA = LNG_SCALAR("SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & LID_POBLACION, "", "")
        If LID_PROVINCIA <= 0 Then Exit Sub

        TXT_CODIGO_POSTAL.Text = STR_SCALAR("SELECT CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0" & _
                                           " AND ID_USUARIO = " & LID_LOGIN & _
                                           " AND ID = " & LID_POBLACION, "", "")
        TXT_PROVINCIA.Text = STR_SCALAR("SELECT PROVINCIA FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0" & _
                                           " AND ID_USUARIO = " & LID_LOGIN & _
                                           " AND ID = " & LID_PROVINCIA, "", "")
        TXT_POBLACION.Text = STR_SCALAR("SELECT POBLACION FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0" & _
                                               " AND ID_USUARIO = " & LID_LOGIN & _
                                               " AND ID = " & LID_POBLACION, "", "")
    End Sub
    ''' <summary>
    ''' Finds or creates the province and town typed on the form and returns the town ID. It returns
    ''' 0 when any of the three fields is empty or a write fails. The province is matched by name,
    ''' and the town by code, province and name, each among the user's non-deleted rows. For
    ''' example, an unknown province gets a new row, and the town is then looked up or inserted
    ''' under it.
    ''' </summary>
    Private Function GUARDAR_POBLACION() As Long

        Dim STR_SQL As String = ""
        Dim LID_USUARIO As Long
        Dim LID_PROVINCIA As Long

        If TXT_PROVINCIA.Text = "" Then Return 0
        If TXT_POBLACION.Text = "" Then Return 0
        If TXT_CODIGO_POSTAL.Text = "" Then Return 0

        LID_USUARIO = LID_LOGIN
        ' When the user ID is 0, the value OBTENER_ID returns for the ID of TBL_DATOS_CONTROL
        ' becomes the owner of any rows written here.
        If LID_USUARIO = 0 Then LID_USUARIO = OBTENER_ID("TBL_DATOS_CONTROL", "ID")

        'COMPRUEBO SI LAS PROVINCIAS EXISTEN
        STR_SQL = "SELECT ID FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_USUARIO
        STR_SQL = STR_SQL & " AND PROVINCIA = " & SQL_FORMATO(TXT_PROVINCIA.Text, 6, 2)
        LID_PROVINCIA = LNG_SCALAR(STR_SQL, "", "")

        If LID_PROVINCIA = 0 Then
            ' The province ID comes from OBTENER_ID before the INSERT, which writes no ID column.
            ' That value is then used as ID_PROVINCIA for the town.
            LID_PROVINCIA = OBTENER_ID("TBL_AUX_PROVINCIAS", "ID")
            STR_SQL = "INSERT INTO TBL_AUX_PROVINCIAS (ID_USUARIO, PROVINCIA, ELIMINADO)" & _
                        " VALUES (" & LID_USUARIO & "," & SQL_FORMATO(TXT_PROVINCIA.Text, 6, 2) & ",0)"
            If SQL_QUERY(STR_SQL, "", "") = False Then
                MsgBox("ERROR INSERTANDO LOS DATOS")
                Return 0
            End If
        End If

        STR_SQL = "SELECT ID FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_USUARIO
        STR_SQL = STR_SQL & " AND CODIGO_POSTAL = " & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2)
        STR_SQL = STR_SQL & " AND ID_PROVINCIA = " & LID_PROVINCIA
        STR_SQL = STR_SQL & " AND POBLACION = " & SQL_FORMATO(TXT_POBLACION.Text, 6, 2)
        LID_POBLACION = LNG_SCALAR(STR_SQL, "", "")

        If LID_POBLACION = 0 Then
            ' The town ID returned by this function likewise comes from OBTENER_ID, taken before
            ' the INSERT.
            LID_POBLACION = OBTENER_ID("TBL_AUX_POBLACIONES", "ID")
            STR_SQL = "INSERT INTO TBL_AUX_POBLACIONES (ID_PROVINCIA, ID_USUARIO, POBLACION, CODIGO_POSTAL, ELIMINADO)"
            STR_SQL = STR_SQL & " VALUES (" & LID_PROVINCIA & "," & LID_USUARIO & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_POBLACION.Text, 6, 2) & ","
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_CODIGO_POSTAL.Text, 6, 2) & ",0)"
            If SQL_QUERY(STR_SQL, "", "") = False Then
                MsgBox("ERROR INSERTANDO LOS DATOS")
                Return 0
            End If
        Else
            'COMPRUEBO SI SE HA CAMBIADO LA PROVINCIA DE LA POBLACIÓN
            STR_SQL = "SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_USUARIO
            STR_SQL = STR_SQL & " AND ID = " & LID_POBLACION

            If LNG_SCALAR(STR_SQL, "", "") <> LID_PROVINCIA Then
                STR_SQL = "UPDATE TBL_AUX_POBLACIONES SET ID_PROVINCIA = " & LID_PROVINCIA
                STR_SQL = STR_SQL & " WHERE ID = " & LID_POBLACION & " AND ID_USUARIO = " & LID_USUARIO
                If SQL_QUERY(STR_SQL, "", "") = False Then
                    MsgBox("ERROR ACTUALIZANDO LOS DATOS")
                    Return 0
                End If
            End If
        End If

        Return LID_POBLACION

    End Function

    Private Sub TXT_CODIGO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_CODIGO.KeyPress

        ' Digits, Backspace and Keys.Cancel (code 3, the Ctrl+C character) pass; every other key
        ' becomes character 0 and is dropped.
        If IsNumeric(e.KeyChar) = False And e.KeyChar <> Chr(Keys.Back) And e.KeyChar <> Chr(Keys.Cancel) Then
            e.KeyChar = Chr(0)
        End If

    End Sub
    Private Sub TXT_CODIGO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_CODIGO.Leave

        ' Left-pads the code with zeros and keeps the last five characters. For example, "42"
        ' becomes "00042", an empty box becomes "00000" and "123456" becomes "23456".
        TXT_CODIGO.Text = Microsoft.VisualBasic.Right("00000" & TXT_CODIGO.Text, 5)

    End Sub
    Private Sub TXT_DNI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_DNI.KeyPress

        ' Accepts only the ranges 0-9, A-Z and a-z, plus Backspace and ')'; any other key becomes
        ' character 0.
        If ((e.KeyChar < "0" Or e.KeyChar > "9") And (e.KeyChar < "A" Or e.KeyChar > "Z") And (e.KeyChar < "a" Or e.KeyChar > "z") And e.KeyChar <> Chr(Keys.Back) And e.KeyChar <> ")") Then
            e.KeyChar = Chr(0)
            Exit Sub
        End If

    End Sub
    Private Sub TXT_DNI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_DNI.Leave

        Dim LID As Long
        Dim STR_SQL As String

        ' An 8-character number is passed to TRATAR_DNI and replaced by its result.
        If TXT_DNI.Text.Length = 8 And IsNumeric(TXT_DNI.Text) Then
            TXT_DNI.Text = TRATAR_DNI(TXT_DNI.Text)
        End If

        ' For a new client, a non-empty DNI is looked up among the user's non-deleted clients. If
        ' a match exists, the lowest-ID match's code and name are read from CS_CLIENTES and shown
        ' as a warning, but the entry is not cleared or blocked.
        If INT_ACCION = 2 And TXT_DNI.Text.Length > 0 Then
            'comprobamos que no exista antes de grabar
            STR_SQL = "SELECT TOP 1 ID FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & _
                        " AND DNI = " & SQL_FORMATO(TXT_DNI.Text, 6, 2) & " ORDER BY ID"
            LID = LNG_SCALAR(STR_SQL, "", "")
            If LID > 0 Then
                Dim STR_CODIGO As String
                Dim STR_NOMBRE As String
                STR_CODIGO = STR_SCALAR("SELECT CODIGO FROM CS_CLIENTES WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                STR_NOMBRE = STR_SCALAR("SELECT NOM FROM CS_CLIENTES WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                MsgBox("ADVERTENCIA: YA EXISTE UN CLIENTE CREADO CON ESTE NIF (" & STR_CODIGO & " - " & STR_NOMBRE & ")")
            End If
        End If

    End Sub
    Private Sub TXT_EMAIL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_EMAIL.KeyPress

        ' The second range runs from '@' to 'Z', so it takes '@' together with the capitals.
        ' Keys.Enter and Keys.Return share code 13, so both tests accept the same key.
        If e.KeyChar >= "0" And e.KeyChar <= "9" Then
            'numeros
        ElseIf e.KeyChar >= "@" And e.KeyChar <= "Z" Then
            'letras mayusculas
        ElseIf e.KeyChar >= "a" And e.KeyChar <= "z" Then
            'letras minusculas
        ElseIf e.KeyChar = "-" Or e.KeyChar = "." Or e.KeyChar = "_" Or e.KeyChar = Chr(Keys.Back) Or e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Return) Then
            'signos permitidos
        Else
            e.KeyChar = Chr(0)
        End If

    End Sub
    Private Sub TXT_EMAIL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_EMAIL.Leave

        ' An empty email is allowed. Otherwise COMPROBAR_MAIL decides, and focus returns to the
        ' box when it rejects the address.
        If TXT_EMAIL.Text = "" Then Exit Sub

        If COMPROBAR_MAIL(TXT_EMAIL.Text) = False Then
            MsgBox("EL CAMPO EMAIL ES INCORRECTO")
            TXT_EMAIL.Focus()
        End If

    End Sub
    Private Sub DTP_FECHA_NACIMIENTO_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP_FECHA_NACIMIENTO.ValueChanged

        ' The cleared value 01/01/1900 that LIMPIAR sets leaves TXT_EDAD at the 0 that LIMPIAR
        ' wrote.
        If DTP_FECHA_NACIMIENTO.Value = "01/01/1900" Then Exit Sub

        Dim LNG_ANIOS As Long
        Dim LNG_CUMPLE As Long

        ' DateDiff by year counts calendar-year boundaries, and one is subtracted when this year's
        ' birthday has not yet come. For example, someone born in June, checked in March 34
        ' calendar years later, gets 34 from DateDiff and 1 from the birthday test, so the age is
        ' 33.
        LNG_ANIOS = DateDiff(DateInterval.Year, DTP_FECHA_NACIMIENTO.Value, Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        LNG_CUMPLE = IIf((Now.Month < DTP_FECHA_NACIMIENTO.Value.Month) Or (Now.Month = DTP_FECHA_NACIMIENTO.Value.Month And Now.Day < DTP_FECHA_NACIMIENTO.Value.Day), 1, 0)

        TXT_EDAD.Text = LNG_ANIOS - LNG_CUMPLE

    End Sub

    ''' <summary>
    ''' Loads a client through the web service's DB_DATATABLE, passing the session token and
    ''' database name, with the query filtered by ID and user. The fields are set for each row
    ''' returned. Any exception shows its message in a box.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)

        Dim ds As DataTable
        Dim dr As DataTableReader
        Dim STR_SQL As String = ""

        STR_SQL = "SELECT * FROM TBL_CLIENTES WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN

        Try

            Dim TpvWs As New SoldaVioWs.Services
            TpvWs.Url = STR_SERVIDOR & "/Services.asmx"
            ds = TpvWs.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            dr = ds.CreateDataReader()

            While dr.Read()

                TXT_CODIGO.Text = STR_FORMATO(dr.Item("CODIGO").ToString.Trim, 6, 2)
                TXT_DNI.Text = STR_FORMATO(dr.Item("DNI").ToString.Trim, 6, 2)
                ' CHK_ENVIAR receives the number LNG_FILTRO reads, and any non-zero value converts
                ' to checked.
                CHK_ENVIAR.Checked = LNG_FILTRO(dr.Item("ENVIAR").ToString.Trim)
                TXT_NOMBRE.Text = STR_FORMATO(dr.Item("NOMBRE").ToString.Trim, 6, 2)
                TXT_APELLIDOS.Text = STR_FORMATO(dr.Item("APELLIDOS").ToString.Trim, 6, 2)
                CMB_SEXO.Text = STR_FILTRO(dr.Item("SEXO").ToString.Trim)
                If dr.Item("FECHA_NACIMIENTO") IsNot DBNull.Value Then DTP_FECHA_NACIMIENTO.Text = STR_FORMATO(dr.Item("FECHA_NACIMIENTO").ToString, 1, 2)
                'datos de poblacion
                TXT_DOMICILIO.Text = STR_FORMATO(dr.Item("DOMICILIO").ToString.Trim, 6, 2)
                ' The address comes from the town tables through CARGAR_POBLACION, not from the
                ' client row. This also sets LID_POBLACION, the form-level town ID.
                LID_POBLACION = LNG_FILTRO(dr.Item("ID_POBLACION").ToString)
                If LID_POBLACION > 0 Then CARGAR_POBLACION(LID_POBLACION)
                'datos de contacto
                TXT_TELEFONO.Text = STR_FORMATO(dr.Item("TELEFONO").ToString.Trim, 6, 2)
                TXT_SMS.Text = STR_FORMATO(dr.Item("MOVIL").ToString.Trim, 6, 2)
                TXT_EMAIL.Text = STR_FORMATO(dr.Item("EMAIL").ToString.Trim, 6, 2)
                TXT_OBSERVACIONES.Text = STR_FORMATO(dr.Item("OBSERVACIONES").ToString.Trim, 6, 2)
                ' A null PUNTOS leaves BLN_PUNTOS_CLIENTE unchanged. Otherwise the column's text
                ' is converted to Boolean, and the checkbox shows the field's resulting value.
                If dr.Item("PUNTOS") IsNot DBNull.Value Then BLN_PUNTOS_CLIENTE = (dr.Item("PUNTOS").ToString.Trim)
                CHK_ACTIVAR.Checked = BLN_PUNTOS_CLIENTE
                If dr.Item("FECHA_PUNTOS") IsNot DBNull.Value Then DTP_FECHA_PUNTOS.Text = STR_FORMATO(dr.Item("FECHA_PUNTOS").ToString, 1, 2)
                ' The DOCUMENTOS column goes into TXT_BUSCAR before CARGAR_DOCUMENTOS runs.
                TXT_BUSCAR.Text = STR_FORMATO(dr.Item("DOCUMENTOS").ToString.Trim, 6, 2)

            End While
            dr.Close()
            TpvWs.Dispose()
            TpvWs = Nothing

            ' The combos and documents load only after the reader has been closed and the service
            ' disposed, and they load even when no row came back.
            CARGAR_COMBOS()
            CARGAR_DOCUMENTOS()

        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS: " & ex.Message)
        End Try

    End Sub

End Class
