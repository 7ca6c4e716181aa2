''' <summary>
''' Shows one reference record in a modal dialog, either editing an existing row or preparing a new
''' one. Ficha is the entry point: it stores the action (1 update, 2 insert) and the ID, fills the
''' combos, clears the fields, then loads the row or proposes the next code, and calls ShowDialog,
''' which runs Load. INT_ACCION and LID_LOCAL are shared by every later step. Save, inventory and
''' duplicate all go through VALIDAR_CONTROLES and then GUARDAR. Nearly every query is scoped to the
''' group when LID_GRUPO &gt; 0 And BLN_REFERENCIAS, and otherwise to the logged-in user.
''' </summary>
Public Class FRM_REFERENCIAS_DETALLE
    ''' <summary>
    ''' Current mode: 1 updates LID_LOCAL, 2 inserts. Ficha sets it, and GUARDAR switches it to 1
    ''' after a successful save so later saves update the same row instead of inserting it again.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' ID of the record being edited. In insert mode it stays 0 until GUARDAR assigns it from
    ''' OBTENER_ID.
    ''' </summary>
    Dim LID_LOCAL As Long
    Dim BLN_CARGAR_COMBOS As Boolean = True

    ''' <summary>
    ''' Disposing closes the dialog opened by ShowDialog in Ficha, so that call returns.
    ''' </summary>
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub
    Private Sub FRM_REFERENCIAS_DETALLE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs inside ShowDialog, after Ficha has already filled the data, so the permission
        ' and layout changes below apply to a populated form.
        ASIGNAR_COLOR_FORM(Me)

        ' Without this permission the form is disposed during Load, so ShowDialog returns without
        ' the user seeing it.
        If Not BLN_SEG(INT_BLNSEG.REFERENCIAS) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            ' Read-only users lose every button that writes or changes data: inventory, transfer,
            ' save, delete, image and duplicate.
            CMD_INVENTARIO.Enabled = False
            CMD_TRASPASAR.Enabled = False
            CMD_GUARDAR.Enabled = False
            CMD_ELIMINAR.Enabled = False
            Button1.Enabled = False
            Button4.Enabled = False
        End If
        If BLN_SEG(INT_BLNSEG.OCULTARPVC) Then
            ' Hides both the purchase-price box and its label.
            Label7.Visible = False
            TXT_PRECIO_COMPRA.Visible = False
        End If
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            ' This flag blocks deletion on its own, even when SOLOLECTURA is not set.
            CMD_ELIMINAR.Enabled = False
        End If

        Select Case LID_ACTIVIDAD
            ' Size and colour are shown only for activities 4 and 8, the same values for which
            ' CARGAR_COMBOS fills those two combos.
            Case 4, 8
                CMB_TALLA.Visible = True
                LBL_TALLA.Visible = True
                CMB_COLOR.Visible = True
                LBL_COLOR.Visible = True
            Case Else
                CMB_TALLA.Visible = False
                LBL_TALLA.Visible = False
                CMB_COLOR.Visible = False
                LBL_COLOR.Visible = False
        End Select

        ' Group mode hides the image controls and shows the requesters grid. Non-admins in group
        ' mode can view but not save, delete, duplicate or transfer. Outside group mode, the
        ' requesters grid and the transfer button are hidden.
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            Button1.Visible = False
            PIC_LOGO.Visible = False
            GRID_SOLICITANTES.Width = 345
            GRID_VENDIDAS.Width = 385

            If Not BLN_SEG(INT_BLNSEG.ADMIN) Then
                CMD_ELIMINAR.Enabled = False
                CMD_GUARDAR.Enabled = False
                Button4.Enabled = False
                CMD_TRASPASAR.Enabled = False
            End If

        Else
            GRID_SOLICITANTES.Visible = False
            GRID_SOLICITANTES.Width = 175
            GRID_VENDIDAS.Width = 565
            CMD_TRASPASAR.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The caller must pass sACCION 1 together with the record ID to edit, or 2 for a new record.
    ''' The method blocks until the dialog closes.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID

        ' INT_ACCION must already be set here, because CARGAR_COMBOS reads it. Combos are filled
        ' before LIMPIAR, so LIMPIAR's selection resets act on populated lists.
        CARGAR_COMBOS()
        LIMPIAR()

        Select Case sACCION
            Case 1 ' ACTUALIZAR
                CARGAR(LID_LOCAL)
            Case 2 ' INSERTAR
                ' Proposes the next code as the largest numeric 7-character code in scope plus
                ' one, padded to 7 digits. For example, a maximum of 0000041 gives 42, which
                ' becomes "0000042". With no such codes, ISNULL yields 0 and the result is
                ' "0000001". Codes of any other length are ignored.
                Dim STR_SQL As String = "SELECT ISNULL(MAX(CAST(CODIGO AS NUMERIC)),0) AS ID_OBTENIDO "
                STR_SQL &= " FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                End If
                STR_SQL &= " AND ISNUMERIC(CODIGO) = 1 AND LEN(CODIGO) = 7 "
                Dim LNG As Long = (LNG_SCALAR(STR_SQL, "", "") + 1)
                TXT_CODIGO.Text = LNG.ToString.PadLeft(7, "0"c)
                ' LIMPIAR reset the IVA to 0, so the default rate is applied again here for new
                ' records.
                CMB_IVA.SelectedValue = LID_IVA_DEFECTO
                TXT_CODIGO.Focus()
        End Select

        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Resets every field to the blank new-record state. Both checkboxes default to checked. Each
    ''' combo gets SelectedValue 0 and empty Text, so neither a bound item nor typed text remains.
    ''' </summary>
    Private Sub LIMPIAR()
        TXT_CODIGO.Text = ""
        TXT_DESCRIPCION.Text = ""
        TXT_DESCRIPCION_CORTA.Text = ""
        CHK_PRINCIPAL.Checked = True
        CHK_PRODUCTO.Checked = True
        CMB_IVA.SelectedValue = 0
        CMB_IVA.Text = ""
        CMB_MARCA.SelectedValue = 0
        CMB_MARCA.Text = ""
        CMB_TEMPORADA.SelectedValue = 0
        CMB_TEMPORADA.Text = ""
        TXT_PRECIO_COMPRA.Text = ""
        TXT_PRECIO_VENTA.Text = ""
        TXT_STOCK.Text = ""
        TXT_SSEG.Text = ""
    End Sub
    ''' <summary>
    ''' Fills the IVA, brand, group, size and colour combos from existing data in the current scope.
    ''' </summary>
    Private Sub CARGAR_COMBOS()
        Dim STR_SQL As String = ""
        ' Group mode uses the shared rates stored with ID_USUARIO 0; otherwise only the user's own
        ' rates are listed. Deleted rates are excluded only when inserting, so an existing record
        ' whose rate was later deleted can still display it.
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = 0 "
            If INT_ACCION = 2 Then
                STR_SQL &= " AND ELIMINADO = 0 "
            End If
            STR_SQL &= " ORDER BY VALOR"
        Else
            STR_SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN
            If INT_ACCION = 2 Then
                STR_SQL &= " AND ELIMINADO = 0 "
            End If
            STR_SQL &= " ORDER BY VALOR"
        End If
        LLENAR_COMBO(CMB_IVA, STR_SQL, "DESCRIPCION", "ID")

        ' Brand suggestions are the distinct non-empty brands already used in scope. Both the
        ' value and the display are MARCA, so the typed text is what GUARDAR stores.
        STR_SQL = "SELECT DISTINCT MARCA FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND LEN(MARCA) > 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
        End If
        LLENAR_COMBO(CMB_MARCA, STR_SQL, "MARCA", "MARCA")

        Select Case LID_ACTIVIDAD
            ' For activity 3, a fixed list is added first. Then come any other GRUPO values in
            ' use, with the fixed names excluded in the SQL so they are not listed twice. GROUP BY
            ' makes each value appear once.
            Case 3 ' ------------------------------------------- Optica
                CMB_TEMPORADA.Items.Add("")
                CMB_TEMPORADA.Items.Add("MONTURAS GRADUADAS")
                CMB_TEMPORADA.Items.Add("GAFAS DE SOL")
                CMB_TEMPORADA.Items.Add("LENTES ORGANICAS")
                CMB_TEMPORADA.Items.Add("LENTES MINERALES")
                CMB_TEMPORADA.Items.Add("LENTES DE CONTACTO")
                CMB_TEMPORADA.Items.Add("LIQUIDOS")
                CMB_TEMPORADA.Items.Add("AUDIFONOS")
                CMB_TEMPORADA.Items.Add("OTROS")

                STR_SQL = "SELECT GRUPO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND LEN(GRUPO) > 0 "
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                End If
                STR_SQL &= " AND GRUPO NOT IN ('','MONTURAS GRADUADAS','GAFAS DE SOL', "
                STR_SQL &= " 'LENTES ORGANICAS','LENTES MINERALES','LENTES DE CONTACTO','AUDIFONOS','LIQUIDOS','OTROS')"
                STR_SQL &= " GROUP BY GRUPO"

                ' Items are added as plain strings through the web service rather than through
                ' LLENAR_COMBO. If the call fails, the exception is ignored and only the fixed
                ' list remains.
                Try
                    Dim ws As New SoldaVioWs.Services
                    ws.Url = STR_SERVIDOR & "/Services.asmx"
                    Dim dt As DataTable = ws.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
                    Dim reader As DataTableReader = dt.CreateDataReader
                    Do While reader.Read
                        CMB_TEMPORADA.Items.Add(reader("GRUPO").ToString.Trim)
                    Loop
                    reader.Close()
                    ws.Dispose()
                    ws = Nothing
                Catch ex As Exception

                End Try
            Case Else
                ' For all other activities the group list is just the distinct non-empty GRUPO
                ' values in scope.
                STR_SQL = "SELECT DISTINCT GRUPO FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND LEN(GRUPO) > 0 "
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                End If
                LLENAR_COMBO(CMB_TEMPORADA, STR_SQL, "GRUPO", "GRUPO")
        End Select

        Select Case LID_ACTIVIDAD
            ' Other activities leave these combos empty (Load hides them), and GUARDAR then writes
            ' their blank Text.
            Case 4, 8 'ROPA ZAPATOS
                ' TALLAS
                STR_SQL = "SELECT DISTINCT TALLA FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND LEN(TALLA) > 0 "
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                End If
                LLENAR_COMBO(CMB_TALLA, STR_SQL, "TALLA", "TALLA")

                ' COLOR
                STR_SQL = "SELECT DISTINCT COLOR FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND LEN(COLOR) > 0 "
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                End If
                LLENAR_COMBO(CMB_COLOR, STR_SQL, "COLOR", "COLOR")
        End Select
    End Sub
    ''' <summary>
    ''' Loads one row, filtered by ID and by the current scope. If nothing matches, the fields keep
    ''' LIMPIAR's blanks and IMG_LOGO stays empty, so no image is shown.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        Dim IMG_LOGO As String = ""
        Dim STR_SQL As String = ""

        STR_SQL = "SELECT * FROM TBL_REFERENCIAS WHERE ID = " & LID
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
        End If

        Try
            Dim ws As New SoldaVioWs.Services
            ws.Url = STR_SERVIDOR & "/Services.asmx"
            Dim dt As DataTable = ws.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim reader As DataTableReader = dt.CreateDataReader
            Do While reader.Read
                TXT_CODIGO.Text = STR_FORMATO(reader("CODIGO").ToString.Trim, 6, 2)
                TXT_DESCRIPCION.Text = STR_FORMATO(reader("DESCRIPCION").ToString.Trim, 6, 2)
                TXT_DESCRIPCION_CORTA.Text = STR_FORMATO(reader("DESCRIPCION_CORTA").ToString.Trim, 6, 2)
                CHK_PRINCIPAL.Checked = CBool(reader("PRINCIPAL").ToString.Trim)
                ' IVA is stored as the rate's ID and is matched against the combo's ValueMember
                ' "ID" from CARGAR_COMBOS.
                CMB_IVA.SelectedValue = DBL_FILTRO(reader("IVA").ToString.Trim)
                CMB_MARCA.Text = STR_FILTRO(reader("MARCA").ToString.Trim)
                CMB_TEMPORADA.Text = STR_FILTRO(reader("GRUPO").ToString.Trim)
                TXT_PRECIO_COMPRA.Text = STR_FORMATO(reader("PVC").ToString.Trim, 3, 2)
                TXT_PRECIO_VENTA.Text = STR_FORMATO(reader("PVP").ToString.Trim, 3, 2)
                TXT_SSEG.Text = STR_FORMATO(reader("SSEG").ToString.Trim, 7, 2)
                CMB_TALLA.Text = STR_FILTRO(reader("TALLA").ToString.Trim)
                CMB_COLOR.Text = STR_FILTRO(reader("COLOR").ToString.Trim)
                CHK_PRODUCTO.Checked = CBool(reader("PRODUCTO").ToString.Trim)
                IMG_LOGO = reader("IMAGEN").ToString.Trim
            Loop
            ' DLG_IMAGEN.FileName is kept in step with the stored path because GUARDAR writes it
            ' back to IMAGEN. If the file no longer exists, FileName is blanked, so the next save
            ' clears IMAGEN.
            If IO.File.Exists(IMG_LOGO) Then
                Me.PIC_LOGO.Image = Image.FromFile(IMG_LOGO)
                Me.DLG_IMAGEN.FileName = IMG_LOGO
            Else
                Me.DLG_IMAGEN.FileName = ""
                Me.PIC_LOGO.Image = Nothing
            End If
            ' In group mode, this lists each group user who has stock of this reference, with
            ' their quantity.
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL = " SELECT ID_GRUPO, DESCRIPCION, ID_REFERENCIA, CANTIDAD "
                STR_SQL &= "FROM TBL_GRUPOS_USUARIOS A "
                STR_SQL &= "LEFT JOIN CS_REFERENCIAS_STOCK B ON A.ID_USUARIO = B.ID_USUARIO "
                STR_SQL &= "WHERE REFERENCIAS = 1 AND ELIMINADO = 0 AND B.ID_REFERENCIA = " & LID_LOCAL
                LLENAR_GRID(GRID_SOLICITANTES, STR_SQL, True, "", "")
            End If
            ' Called inside the Try, so a failure here also shows the load error and disables
            ' saving.
            CARGAR_STOCK()
            reader.Close()
            ws.Dispose()
            ws = Nothing
        Catch ex As Exception
            ' Disabling save after any load error stops a partly filled form from overwriting the
            ' record.
            MsgBox("ERROR CARGANDO LA REFERENCIA", MsgBoxStyle.Exclamation)
            CMD_GUARDAR.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the movements grid (newest first) and the stock box for LID_LOCAL. Both queries
    ''' are scoped to the logged-in user even in group mode.
    ''' </summary>
    Private Sub CARGAR_STOCK()
        Dim STR_SQL As String = ""

        STR_SQL = "SELECT ID, ID_TIPO, ID_REFERENCIA, FECHA, NOMBRE, CANT, ID_T FROM CS_REFERENCIAS_CONSUMIDAS "
        STR_SQL &= " WHERE ID_REFERENCIA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        STR_SQL &= " ORDER BY FECHA DESC"
        LLENAR_GRID(GRID_VENDIDAS, STR_SQL, True, "", "")

        ' LNG_SCALAR returns a number, which is converted to text for the box.
        TXT_STOCK.Text = LNG_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' The form closes only when validation and the save both succeed; otherwise it stays open
        ' with the user's entries.
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                Me.Dispose()
            End If
        End If
    End Sub
    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_SQL As String = ""
        Select Case INT_ACCION
            ' In insert mode nothing has been saved yet, so delete simply closes the form.
            Case 2 ' INSERTAR
                Me.Dispose()
            Case 1 ' ACTUALIZAR
                ' Only Yes proceeds; No and Cancel do nothing. Deletion is a soft delete:
                ' ELIMINADO = 1 removes the row from code numbering, the combos and the
                ' duplicate-code check. It is scoped like CARGAR.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) = MsgBoxResult.Yes Then
                    STR_SQL = "UPDATE TBL_REFERENCIAS SET ELIMINADO = 1  WHERE ID = " & LID_LOCAL
                    If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                        STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                    End If
                    If Not SQL_QUERY(STR_SQL, "", "") Then
                        MsgBox("ERROR BORRANDO LA REFERENCIA", MsgBoxStyle.Exclamation)
                    Else
                        Me.Dispose()
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Writes the controls to the database as an INSERT or an UPDATE depending on INT_ACCION, and
    ''' returns whether SQL_QUERY succeeded.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""
        Select Case INT_ACCION
            Case 2 ' INSERTAR
                ' The ID is taken before the INSERT and kept in LID_LOCAL. The update, inventory
                ' and duplicate steps then use it as this row's ID.
                LID_LOCAL = OBTENER_ID("TBL_REFERENCIAS", "ID")
                STR_SQL = "INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, DESCRIPCION_CORTA, PRINCIPAL, IVA, MARCA, GRUPO, TALLA, COLOR, PRODUCTO, SSEG, IMAGEN, PVC, PVP, ELIMINADO)"
                ' Ownership follows the scope: group rows store ID_USUARIO 0 plus the group ID,
                ' and user rows store the user ID plus ID_GRUPO 0. This matches the filters used
                ' by every query in the form.
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL &= " VALUES (0," & LID_GRUPO & ","
                Else
                    STR_SQL &= " VALUES (" & LID_LOGIN & ",0,"
                End If
                ' The values must follow the column list above exactly, one per column, ending
                ' with ELIMINADO = 0 so the new row is visible to lookups.
                STR_SQL &= SQL_FORMATO(TXT_CODIGO.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_DESCRIPCION.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_DESCRIPCION_CORTA.Text, 6, 2) & ","
                STR_SQL &= BOOL_FORMATO(CHK_PRINCIPAL.Checked) & ","
                STR_SQL &= COMBO_FORMATO(CMB_IVA) & ","
                STR_SQL &= SQL_FORMATO(CMB_MARCA.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(CMB_TEMPORADA.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(CMB_TALLA.Text, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(CMB_COLOR.Text, 6, 2) & ","
                STR_SQL &= BOOL_FORMATO(CHK_PRODUCTO.Checked) & ","
                STR_SQL &= SQL_FORMATO(TXT_SSEG.Text, 7, 2) & ","
                STR_SQL &= SQL_FORMATO(DLG_IMAGEN.FileName, 6, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_PRECIO_COMPRA.Text, 2, 2) & ","
                STR_SQL &= SQL_FORMATO(TXT_PRECIO_VENTA.Text, 2, 2) & ",0)"
            Case 1 ' ACTUALIZAR
                ' The WHERE clause repeats the ID and scope filter used by CARGAR, so only the
                ' loaded row in the current scope can change.
                STR_SQL = "UPDATE TBL_REFERENCIAS"
                STR_SQL &= " Set CODIGO = " & SQL_FORMATO(TXT_CODIGO.Text, 6, 2)
                STR_SQL &= ", DESCRIPCION = " & SQL_FORMATO(TXT_DESCRIPCION.Text, 6, 2)
                STR_SQL &= ", DESCRIPCION_CORTA = " & SQL_FORMATO(TXT_DESCRIPCION_CORTA.Text, 6, 2)
                STR_SQL &= ", PRINCIPAL = " & BOOL_FORMATO(CHK_PRINCIPAL.Checked)
                STR_SQL &= " ,IVA = " & COMBO_FORMATO(CMB_IVA)
                STR_SQL &= " ,MARCA = " & SQL_FORMATO(CMB_MARCA.Text, 6, 2)
                STR_SQL &= " ,GRUPO = " & SQL_FORMATO(CMB_TEMPORADA.Text, 6, 2)
                STR_SQL &= " ,TALLA = " & SQL_FORMATO(CMB_TALLA.Text, 6, 2)
                STR_SQL &= " ,COLOR = " & SQL_FORMATO(CMB_COLOR.Text, 6, 2)
                STR_SQL &= " ,PRODUCTO = " & BOOL_FORMATO(CHK_PRODUCTO.Checked)
                STR_SQL &= " ,PVC = " & SQL_FORMATO(TXT_PRECIO_COMPRA.Text, 2, 2)
                STR_SQL &= " ,SSEG = " & SQL_FORMATO(TXT_SSEG.Text, 2, 2)
                STR_SQL &= ", IMAGEN = " & SQL_FORMATO(DLG_IMAGEN.FileName, 6, 2)
                STR_SQL &= " ,PVP = " & SQL_FORMATO(TXT_PRECIO_VENTA.Text, 2, 2)
                STR_SQL &= " WHERE ID = " & LID_LOCAL
                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    STR_SQL &= " And ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL &= " And ID_USUARIO = " & LID_LOGIN
                End If
        End Select
        ' On failure INT_ACCION is left unchanged, so a retry in insert mode inserts again.
        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("Error ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' From here on, every save of this form instance is an update of LID_LOCAL.
        INT_ACCION = 1
        Return True
    End Function
    ''' <summary>
    ''' Fills defaults into the controls, then checks the code and description. The defaults stay in
    ''' the controls even if a later check fails.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        Dim STR_SQL As String = ""
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            ' An empty IVA takes the shared rate returned by the scalar query in group mode, or
            ' the user's default rate otherwise.
            If (COMBO_FORMATO(CMB_IVA) = 0) Then
                CMB_IVA.SelectedValue = LNG_SCALAR("Select ID From TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 And ID_USUARIO = 0", "", "")
            End If
        Else
            If (COMBO_FORMATO(CMB_IVA) = 0) Then
                CMB_IVA.SelectedValue = LID_IVA_DEFECTO
            End If
        End If
        If CMB_MARCA.Text = "" Then
            CMB_MARCA.Text = "SERVICIOS"
        End If
        If TXT_STOCK.Text = "" Then
            TXT_STOCK.Text = "0"
        End If

        ' The code must be non-empty and unique among non-deleted rows in scope. When updating,
        ' the record itself is excluded so that keeping its own code passes. For example, editing
        ' ID 10 with code 0000042 fails only if another row already uses 0000042.
        If TXT_CODIGO.Text = "" Then
            MsgBox("EL CAMPO CODIGO DE REFERENCIA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "Error: FALTAN DATOS")
            TXT_CODIGO.Focus()
            Return False
        Else
            STR_SQL = "SELECT ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND CODIGO = " & SQL_FORMATO(TXT_CODIGO.Text, 6, 2)
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
            End If
            If INT_ACCION = 1 Then
                STR_SQL &= " AND ID <> " & LID_LOCAL
            End If
            ' Any matching ID above 0 means the code is taken.
            If LNG_SCALAR(STR_SQL, "", "") > 0 Then
                MsgBox("YA EXISTE UNA REFERENCIA CON ESTE CÓDIGO")
                TXT_CODIGO.Focus()
                Return False
            End If
        End If

        If TXT_DESCRIPCION.Text = "" Then
            MsgBox("EL CAMPO DESCRIPCION DE REFERENCIA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_DESCRIPCION.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Treats the comma as the decimal separator: a typed '.' becomes ','. Only digits, backspace,
    ''' Ctrl+C (ChrW(3)) and one comma are allowed, and the comma is refused as the first character.
    ''' For example, "12" plus '.' gives "12,", and a second '.' is refused. ChrW(0) cancels the
    ''' key.
    ''' </summary>
    Private Sub TXT_PRECIO_VENTA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_PRECIO_VENTA.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c And e.KeyChar <> ChrW(3) Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = ","c Then
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ChrW(0)
            If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then
                e.KeyChar = ChrW(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same input rules as the sale-price box.
    ''' </summary>
    Private Sub TXT_PRECIO_COMPRA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_PRECIO_COMPRA.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ","c And e.KeyChar <> ChrW(3) Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = ","c Then
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ChrW(0)
            If InStr(CType(sender, TextBox).Text, e.KeyChar) > 0 Then
                e.KeyChar = ChrW(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accepts digits only, with no comma, so stock is a whole number.
    ''' </summary>
    Private Sub TXT_STOCK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_STOCK.KeyPress
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ControlChars.Back And e.KeyChar <> ChrW(3) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub CMD_INVENTARIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_INVENTARIO.Click
        ' Inventory needs a saved row, so the form validates and saves first (inserting if new),
        ' then refreshes the movements and stock once the inventory form returns.
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                INT_ACCION = 1 ' ACTUALIZAR UNA VEZ GUARDADO POR PRIMERA VEZ. CONVERTIRMOS EL BOTON GUARDAR DE INSERTAR A EDITAR..
                FRM_REFERENCIAS_INVENTARIO.Ficha(2, LID_LOCAL, 0)
                Dim STR_SQL As String = "SELECT ID, ID_TIPO, ID_REFERENCIA, FECHA, NOMBRE, CANT, ID_T FROM CS_REFERENCIAS_CONSUMIDAS WHERE ID_REFERENCIA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA DESC"
                LLENAR_GRID(GRID_VENDIDAS, STR_SQL, True, "", "")
                TXT_STOCK.Text = LNG_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            End If
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Proceeds only on Yes. The current edits are saved first, so the copy reflects what is on
        ' screen.
        If MsgBox("SE VA A DUPLICAR LA REFERENCIA. ¿ESTA SEGURO DE CONTINUAR?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        If VALIDAR_CONTROLES() Then
            If GUARDAR() Then
                ' The destination ID is read before GUARDAR_REFERENCIA inserts. The copy then
                ' opens in a new instance in update mode, with duplication disabled there.
                Dim LID_DESTINO As Long = OBTENER_ID("TBL_REFERENCIAS", "ID")
                If GUARDAR_REFERENCIA() Then
                    MsgBox("REFERENCIA DUPLICADA CORRECTAMENTE")
                    Dim FRM As New FRM_REFERENCIAS_DETALLE
                    FRM.Button4.Enabled = False
                    FRM.Ficha(1, LID_DESTINO)
                Else
                    MsgBox("ERROR GUARDANDO REFERENCIA")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies row LID_LOCAL with INSERT ... SELECT under a new code. IMAGEN is not in the column
    ''' list, so the copy has no image.
    ''' </summary>
    Private Function GUARDAR_REFERENCIA() As Boolean
        Dim STR_SQL As String = ""
        Dim LID_NUEVO As String = ""
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            ' In group mode, the new code is the largest numeric code among the group's
            ' non-deleted rows plus one, padded to 7 digits; for example, 0000042 gives "0000043".
            ' This query has no length filter, unlike Ficha. Otherwise OBTENER_ID on CODIGO
            ' supplies the number.
            STR_SQL = "SELECT ISNULL(MAX(CAST(CODIGO AS NUMERIC)),0) AS ID_OBTENIDO FROM TBL_REFERENCIAS "
            STR_SQL &= " WHERE ID_GRUPO = " & LID_GRUPO & " AND ISNUMERIC(CODIGO) = 1 AND ELIMINADO = 0 "
            LID_NUEVO = (LNG_SCALAR(STR_SQL, "", "") + 1).ToString.PadLeft(7, "0"c)
        Else
            LID_NUEVO = OBTENER_ID("TBL_REFERENCIAS", "CODIGO").ToString.PadLeft(7, "0"c)
        End If
        STR_SQL = " INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, DESCRIPCION_CORTA, PRINCIPAL, IVA, MARCA, GRUPO, PRODUCTO, PVP, PVC, TALLA, COLOR, SSEG, ELIMINADO)"
        STR_SQL &= " SELECT ID_USUARIO, ID_GRUPO," & SQL_FORMATO(LID_NUEVO, 6, 2)
        STR_SQL &= ", DESCRIPCION, DESCRIPCION_CORTA, PRINCIPAL, IVA, MARCA, GRUPO, PRODUCTO, PVP, PVC, TALLA, COLOR, SSEG, 0"
        STR_SQL &= " FROM TBL_REFERENCIAS WHERE ID = " & LID_LOCAL
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
        End If
        If Not SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LA REFERENCIA...", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cancelling clears both the preview and FileName, so the next save clears IMAGEN even if
        ' an image had been loaded.
        DLG_IMAGEN.Filter = "Imagenes (*.png,*.bmp,*.jpeg,*.jpg,*.gif)|*.png;*.bmp;*.jpeg;*.jpg;*.gif"
        If DLG_IMAGEN.ShowDialog = Windows.Forms.DialogResult.OK Then
            PIC_LOGO.Image = Image.FromFile(DLG_IMAGEN.FileName)
        Else
            DLG_IMAGEN.FileName = ""
            PIC_LOGO.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Opens the document behind the chosen movement, selected by its ID_T value. Afterwards the
    ''' stock is reloaded because that form may have changed quantities. Any error, such as a
    ''' missing current row, is ignored.
    ''' </summary>
    Private Sub GRID_VENDIDAS_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GRID_VENDIDAS.DoubleClick
        Try
            If GRID_VENDIDAS.Rows.Count < 1 Then
                Exit Sub
            End If
            Dim LID_ORIGEN As Long = LNG_FILTRO(GRID_VENDIDAS.CurrentRow.Cells("ID").Value)
            Dim LID_TIPO As Long = LNG_FILTRO(GRID_VENDIDAS.CurrentRow.Cells("ID_T").Value)
            Select Case LID_TIPO
                Case 1 ' FACTURAS
                    FRM_FACTURAS_DETALLE.Ficha(1, LID_ORIGEN)
                Case 2 ' INVENTARIO
                    FRM_REFERENCIAS_INVENTARIO.Ficha(1, LID_LOCAL, LID_ORIGEN)
                Case 3 ' PEDIDOS
                    FRM_PEDIDOS_DETALLE.Ficha(1, LID_ORIGEN)
                Case 4 ' Visitas y revisiones
                    ' For visits, the bono that the visit belongs to is looked up first, because
                    ' the sessions form needs both IDs.
                    Dim LID_BONO As Long = LNG_SCALAR("SELECT ID_BONO FROM TBL_CLIENTES_BONOS_VISITAS WHERE ID = " & LID_ORIGEN & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    FRM_CLIENTES_SESIONES.Ficha(1, LID_BONO, LID_ORIGEN)
                Case 5 ' IMPAGADOS Y PRESUPUESTOS
                    Select Case LID_ACTIVIDAD
                        Case 3 ' Optica tiene otra ficha..
                            FRM_IMPAGADOS_DETALLE_OPTICA.Ficha(1, LID_ORIGEN)
                        Case Else
                            FRM_IMPAGADOS_DETALLE.Ficha(1, LID_ORIGEN)
                    End Select
            End Select

            CARGAR_STOCK()


        Catch ex As Exception

        End Try
    End Sub

    Private Sub GRID_VENDIDAS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GRID_VENDIDAS.CellFormatting
        Try
            ' Colours each cell by the value in column index 1 (ID_TIPO in the query's column
            ' order). Values 1 to 5 get their own colour, and any other value keeps the default. A
            ' failed read leaves the default style.
            Dim LID_TIPO As Long = LNG_FILTRO(GRID_VENDIDAS(1, e.RowIndex).Value)
            If LID_TIPO = 1 Then
                e.CellStyle.ForeColor = Color.DarkGreen
            End If
            If LID_TIPO = 2 Then
                e.CellStyle.ForeColor = Color.DarkOrange
            End If
            If LID_TIPO = 3 Then
                e.CellStyle.ForeColor = Color.DarkBlue
            End If
            If LID_TIPO = 4 Then
                e.CellStyle.ForeColor = Color.DeepPink
            End If
            If LID_TIPO = 5 Then
                e.CellStyle.ForeColor = Color.DarkRed
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CMD_TRASPASAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_TRASPASAR.Click
        ' After the transfer form returns, the movements, stock and group stock grids are
        ' reloaded. The transfer button is only visible in group mode, so the group grid is always
        ' relevant here.
        FRM_REFERENCIAS_TRASPASAR.FICHA(LID_LOCAL)

        Try
            Dim STR_SQL As String = "SELECT ID, ID_TIPO, ID_REFERENCIA, FECHA, NOMBRE, CANT, ID_T FROM CS_REFERENCIAS_CONSUMIDAS "
            STR_SQL &= " WHERE ID_REFERENCIA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
            STR_SQL &= " ORDER BY FECHA DESC"
            LLENAR_GRID(GRID_VENDIDAS, STR_SQL, True, "", "")

            TXT_STOCK.Text = LNG_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "")

            STR_SQL = " SELECT ID_GRUPO, DESCRIPCION, ID_REFERENCIA, CANTIDAD "
            STR_SQL &= "FROM TBL_GRUPOS_USUARIOS A "
            STR_SQL &= "LEFT JOIN CS_REFERENCIAS_STOCK B ON A.ID_USUARIO = B.ID_USUARIO "
            STR_SQL &= "WHERE REFERENCIAS = 1 AND ELIMINADO = 0 AND B.ID_REFERENCIA = " & LID_LOCAL
            LLENAR_GRID(GRID_SOLICITANTES, STR_SQL, True, "", "")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub GRID_VENDIDAS_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRID_VENDIDAS.CellContentClick

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
