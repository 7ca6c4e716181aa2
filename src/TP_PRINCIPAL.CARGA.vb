Partial Public Class TP_PRINCIPAL
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Stores the customer id that CARGAR_CLIENTES later selects in CMB_CLIENTE. It has an effect
    ''' only if it is set before that loader runs.
    ''' </summary>
    Public WriteOnly Property CLIENTE() As Long
        Set(ByVal value As Long)
            LID_CLIENTE = value
        End Set
    End Property

    ''' <summary>
    ''' Copies every item of Original into Temp as clones, replacing Temp's contents. Clones are
    ''' needed because a ListViewItem can belong to only one ListView at a time.
    ''' </summary>
    Private Sub RefreshMyList(ByVal Original As ListView, ByVal Temp As ListView)
        Temp.Items.Clear()
        For Each i As ListViewItem In Original.Items
            Temp.Items.Add(i.Clone)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds Original from the clones kept in templist, never from Original itself, so narrowing
    ''' the filter and then widening it brings items back. The match is a case-insensitive substring
    ''' test on the item text, so "ab" keeps "CABLE". An empty FilterText keeps every item.
    ''' BeginUpdate/EndUpdate stop the list redrawing once per added item.
    ''' </summary>
    Private Sub Filter(ByVal Original As ListView, Optional ByVal FilterText As String = "")
        Original.BeginUpdate()
        Original.Items.Clear()
        For Each i As ListViewItem In templist.Items
            ' Contains("") is already True for any text, so the explicit empty check changes
            ' nothing about which items pass.
            If (i.SubItems(0).Text.ToUpper.Contains(FilterText.ToUpper)) Or (FilterText = "") Then
                Original.Items.Add(i.Clone)
            End If
        Next
        Original.EndUpdate()
    End Sub
    ''' <summary>
    ''' Both branches call Filter. An empty box therefore restores the full family list from
    ''' templist.
    ''' </summary>
    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        If TXT_BUSCAR.Text <> "" Then
            Filter(LW_FAMILIAS, TXT_BUSCAR.Text)
        Else
            Filter(LW_FAMILIAS, "")
        End If
    End Sub

    ''' <summary>
    ''' Configures the layout and permissions, then starts four loaders on their own threads. Each
    ''' loader immediately marshals itself back to the UI thread with Invoke, so the database work
    ''' still runs on the UI thread, in whatever order the calls arrive. LIMPIAR does not wait for
    ''' them.
    ''' </summary>
    Private Sub TP_PRINCIPAL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        APLICAR_CONFIGURACION_PUNTOS()

        ' In read-only mode the invoice and quote buttons are disabled, so neither save path can
        ' be started from this control.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            CMD_FACTURAR.Enabled = False
            CMD_PRESUPUESTO.Enabled = False
        End If

        Dim thrCombos As New System.Threading.Thread(AddressOf CARGAR_COMBOS)
        thrCombos.Start()
        Dim thrClientes As New System.Threading.Thread(AddressOf CARGAR_CLIENTES)
        thrClientes.Start()
        Dim thrIvas As New System.Threading.Thread(AddressOf RECARGAR_IVA)
        thrIvas.Start()
        Dim thrFamilias As New System.Threading.Thread(AddressOf CARGAR_FAMILIAS)
        thrFamilias.Start()
        LIMPIAR()

    End Sub

    ''' <summary>
    ''' Chooses between two fixed layouts depending on BLN_PUNTOS. With points on, the two labels
    ''' are hidden and the points panel is shown. The family list also starts lower and is 32 pixels
    ''' shorter to make room for the search box at the top. With points off, the list starts at the
    ''' top, 366 high, and the search box sits at the bottom.
    ''' </summary>
    Public Sub APLICAR_CONFIGURACION_PUNTOS()

        Select Case BLN_PUNTOS
            Case True
                Label14.Visible = False
                Label1.Visible = False
                PNL_PUNTOS.Visible = True
                ' 38 + 334 = 372, which ends just above CMB_CLIENTE at y 378.
                LW_FAMILIAS.Height = 334
                LW_FAMILIAS.Location = New System.Drawing.Point(6, 38)

                CMB_CLIENTE.Location = New System.Drawing.Point(6, 378)
                CMB_CLIENTE_NUEVO.Location = New System.Drawing.Point(6, 411)
                CMD_CLIENTE.Location = New System.Drawing.Point(130, 411)
                CMD_LIMPIAR.Location = New System.Drawing.Point(224, 411)

                PNL_DTO.Location = New System.Drawing.Point(6, 518)

                TXT_BUSCAR.Location = New System.Drawing.Point(6, 6)
                PNL_PUNTOS.Location = New System.Drawing.Point(6, 449)

            Case Else
                Label14.Visible = True
                Label1.Visible = True
                PNL_PUNTOS.Visible = False
                ' 6 + 366 = 372, which leaves room for Label14 at y 375 above the customer combo.
                LW_FAMILIAS.Height = 366
                LW_FAMILIAS.Location = New System.Drawing.Point(6, 6)

                Label14.Location = New System.Drawing.Point(6, 375)
                CMB_CLIENTE.Location = New System.Drawing.Point(6, 397)
                CMB_CLIENTE_NUEVO.Location = New System.Drawing.Point(6, 430)
                CMD_CLIENTE.Location = New System.Drawing.Point(130, 430)
                CMD_LIMPIAR.Location = New System.Drawing.Point(224, 430)

                PNL_DTO.Location = New System.Drawing.Point(6, 467)

                Label1.Location = New System.Drawing.Point(6, 520)
                TXT_BUSCAR.Location = New System.Drawing.Point(6, 542)

        End Select

    End Sub

    ''' <summary>
    ''' Fills Empleado with the numbers 1 to LID_NUMERO_EMPLEADOS as text. A count of zero or less
    ''' leaves it empty. The items are added without clearing first, so a second call adds a second
    ''' copy of each.
    ''' </summary>
    Public Sub CARGAR_COMBOS()
        ' This call may come from a worker thread started in the Load handler. Invoke re-runs the
        ' method on the UI thread, and Exit Sub stops the worker copy from touching controls.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf CARGAR_COMBOS))
            Exit Sub
        End If
        For i As Integer = 1 To LID_NUMERO_EMPLEADOS
            Empleado.Items.Add(i.ToString)
        Next
    End Sub


    ''' <summary>
    ''' Loads the distinct brands (MARCA) of principal, non-deleted references into LW_FAMILIAS. It
    ''' then snapshots them into templist, which is the source Filter reads from.
    ''' </summary>
    Public Sub CARGAR_FAMILIAS()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf CARGAR_FAMILIAS))
            Exit Sub
        End If

        Dim STR_SQL As String = ""

        Try
            LW_FAMILIAS.Items.Clear()
        Catch ex As Exception
        End Try

        Try
            ' CARGAR LAS MARCAS  QUE TENGAN REFERENCIAS

            STR_SQL = "SELECT DISTINCT MARCA FROM TBL_REFERENCIAS WHERE PRINCIPAL = 1 AND ELIMINADO = 0 "

            ' References are scoped to the group when a group is set and BLN_REFERENCIAS is on.
            ' Otherwise they are scoped to the logged-in user. BTN_ACCESO_Click applies the same
            ' rule, so a button never offers a reference the click query cannot find.
            If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                STR_SQL &= " AND ID_GRUPO = " & LID_GRUPO
            Else
                STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
            End If
            STR_SQL &= " ORDER BY MARCA "

            Dim ws As New SoldaVioWs.Services
            ws.Url = STR_SERVIDOR & "/Services.asmx"
            Dim dtFamilias As DataTable
            Dim drFamilias As DataTableReader
            dtFamilias = ws.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            drFamilias = dtFamilias.CreateDataReader

            While drFamilias.Read
                ' The second argument is the image index in the ListView's image list, so every
                ' family shows the same icon.
                LW_FAMILIAS.Items.Add(drFamilias("MARCA").ToString, 0)
            End While
            drFamilias.Close()
            ws.Dispose()
            ws = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' This runs in Finally, so the search snapshot is rebuilt and the search box enabled
            ' even when the query fails. In that case the snapshot is empty.
            RefreshMyList(LW_FAMILIAS, templist)
            TXT_BUSCAR.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the customer combo and selects LID_CLIENTE. BLN_CARGAR_COMBOS is held False
    ''' meanwhile, so CMB_CLIENTE_SelectedValueChanged exits early and shows no debt or voucher
    ''' messages while the list is filled.
    ''' </summary>
    Public Sub CARGAR_CLIENTES()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf CARGAR_CLIENTES))
            Exit Sub
        End If
        ' CARGAR EL COMBO DE CLIENTES
        BLN_CARGAR_COMBOS = False
        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, False)
        ' If LID_CLIENTE matches no listed customer, the selection is left to whatever the combo
        ' does with an unknown value.
        CMB_CLIENTE.SelectedValue = LID_CLIENTE
        BLN_CARGAR_COMBOS = True
    End Sub

    ''' <summary>
    ''' Fills Iva with the descriptions of the user's non-deleted tax types. The description text is
    ''' what the grid stores. The save routines later turn it back into an id by looking up
    ''' TBL_AUX_TIPO_IVA by DESCRIPCION, so these texts act as the key.
    ''' </summary>
    Public Sub RECARGAR_IVA()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf RECARGAR_IVA))
            Exit Sub
        End If

        Dim STR_SQL As String = ""

        Try
            ' CARGAR EL COMBO DE IVAS
            Iva.Items.Clear()
            STR_SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0" & " AND ID_USUARIO = " & LID_LOGIN
            Dim ws As New SoldaVioWs.Services
            ws.Url = STR_SERVIDOR & "/Services.asmx"
            Dim dtIvas As DataTable
            Dim drIvas As DataTableReader
            dtIvas = ws.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            drIvas = dtIvas.CreateDataReader
            While drIvas.Read
                Iva.Items.Add(drIvas("DESCRIPCION").ToString)
            End While
            drIvas.Close()
            ws.Dispose()
            ws = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets all 20 shortcut buttons, then fills them in order with the references of STR_FAMILIA
    ''' taken from DT_REFERENCIAS, sorted by NOMBRE. Each filled button carries the reference ID in
    ''' Tag, which is what BTN_ACCESO_Click reads. An empty STR_FAMILIA leaves all buttons blank.
    ''' </summary>
    Private Sub CARGAR_BOTONES_ACCESO(Optional ByVal STR_FAMILIA As String = "")
        Dim STR_SQL As String = ""
        Dim DR_ART As DataTableReader
        Dim Boton As New Button
        Dim i As Integer = 1

        Try
            For Each BTN_AUX As Button In New Button() {BTN_ACCESO_1, BTN_ACCESO_2, BTN_ACCESO_3, BTN_ACCESO_4, BTN_ACCESO_5, BTN_ACCESO_6, BTN_ACCESO_7, BTN_ACCESO_8, BTN_ACCESO_9, BTN_ACCESO_10, BTN_ACCESO_11, BTN_ACCESO_12, BTN_ACCESO_13, BTN_ACCESO_14, BTN_ACCESO_15, BTN_ACCESO_16, BTN_ACCESO_17, BTN_ACCESO_18, BTN_ACCESO_19, BTN_ACCESO_20}
                ' The old background images are disposed before new ones are assigned, so repeated
                ' family clicks do not pile up undisposed bitmaps.
                If BTN_AUX.BackgroundImage IsNot Nothing Then BTN_AUX.BackgroundImage.Dispose()
            Next
            BTN_ACCESO_1.BackgroundImage = My.Resources.botones._1
            BTN_ACCESO_1.Text = ""
            BTN_ACCESO_1.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_1, "")

            BTN_ACCESO_2.BackgroundImage = My.Resources.botones._2
            BTN_ACCESO_2.Text = ""
            BTN_ACCESO_2.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_2, "")

            BTN_ACCESO_3.BackgroundImage = My.Resources.botones._3
            BTN_ACCESO_3.Text = ""
            BTN_ACCESO_3.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_3, "")

            BTN_ACCESO_4.BackgroundImage = My.Resources.botones._4
            BTN_ACCESO_4.Text = ""
            BTN_ACCESO_4.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_4, "")

            BTN_ACCESO_5.BackgroundImage = My.Resources.botones._5
            BTN_ACCESO_5.Text = ""
            BTN_ACCESO_5.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_5, "")

            BTN_ACCESO_6.BackgroundImage = My.Resources.botones._6
            BTN_ACCESO_6.Text = ""
            BTN_ACCESO_6.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_6, "")

            BTN_ACCESO_7.BackgroundImage = My.Resources.botones._7
            BTN_ACCESO_7.Text = ""
            BTN_ACCESO_7.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_7, "")

            BTN_ACCESO_8.BackgroundImage = My.Resources.botones._8
            BTN_ACCESO_8.Text = ""
            BTN_ACCESO_8.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_8, "")

            BTN_ACCESO_9.BackgroundImage = My.Resources.botones._9
            BTN_ACCESO_9.Text = ""
            BTN_ACCESO_9.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_9, "")

            BTN_ACCESO_10.BackgroundImage = My.Resources.botones._10
            BTN_ACCESO_10.Text = ""
            BTN_ACCESO_10.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_10, "")

            BTN_ACCESO_11.BackgroundImage = My.Resources.botones._11
            BTN_ACCESO_11.Text = ""
            BTN_ACCESO_11.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_11, "")

            BTN_ACCESO_12.BackgroundImage = My.Resources.botones._12
            BTN_ACCESO_12.Text = ""
            BTN_ACCESO_12.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_12, "")

            BTN_ACCESO_13.BackgroundImage = My.Resources.botones._13
            BTN_ACCESO_13.Text = ""
            BTN_ACCESO_13.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_13, "")

            BTN_ACCESO_14.BackgroundImage = My.Resources.botones._14
            BTN_ACCESO_14.Text = ""
            BTN_ACCESO_14.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_14, "")

            BTN_ACCESO_15.BackgroundImage = My.Resources.botones._15
            BTN_ACCESO_15.Text = ""
            BTN_ACCESO_15.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_15, "")

            BTN_ACCESO_16.BackgroundImage = My.Resources.botones._16
            BTN_ACCESO_16.Text = ""
            BTN_ACCESO_16.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_16, "")

            BTN_ACCESO_17.BackgroundImage = My.Resources.botones._17

            BTN_ACCESO_17.Text = ""
            BTN_ACCESO_17.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_17, "")

            BTN_ACCESO_18.BackgroundImage = My.Resources.botones._18
            BTN_ACCESO_18.Text = ""
            BTN_ACCESO_18.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_18, "")

            BTN_ACCESO_19.BackgroundImage = My.Resources.botones._19
            BTN_ACCESO_19.Text = ""
            BTN_ACCESO_19.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_19, "")

            BTN_ACCESO_20.BackgroundImage = My.Resources.botones._20
            BTN_ACCESO_20.Text = ""
            BTN_ACCESO_20.Tag = ""
            ToolTip1.SetToolTip(BTN_ACCESO_20, "")

            ' ESTE PARA DIBUJAR
            System.Windows.Forms.Application.DoEvents()

            ' Exit Try skips the loading and leaves the buttons in the reset state set above.
            If STR_FAMILIA = "" Then Exit Try

            ' CARGAR LAS REFERENCIAS DE LA FAMILIA
            Dim SQL_REFERENCIAS() As DataRow = DT_REFERENCIAS.Select("MARCA =" & SQL_FORMATO(STR_FAMILIA, 6, 2), "NOMBRE")
            Dim temp As New DataTable
            temp = DT_REFERENCIAS.Clone
            For Each itemR As DataRow In SQL_REFERENCIAS
                temp.ImportRow(itemR)
            Next
            DR_ART = temp.CreateDataReader

            While DR_ART.Read
                ' The counter maps the n-th row to BTN_ACCESO_n. For example, a family with 23
                ' references fills buttons 1 to 20, and the 21st row reaches Case Else and ends
                ' the loop.
                Select Case i
                    Case 1
                        Boton = BTN_ACCESO_1
                    Case 2
                        Boton = BTN_ACCESO_2
                    Case 3
                        Boton = BTN_ACCESO_3
                    Case 4
                        Boton = BTN_ACCESO_4
                    Case 5
                        Boton = BTN_ACCESO_5
                    Case 6
                        Boton = BTN_ACCESO_6
                    Case 7
                        Boton = BTN_ACCESO_7
                    Case 8
                        Boton = BTN_ACCESO_8
                    Case 9
                        Boton = BTN_ACCESO_9
                    Case 10
                        Boton = BTN_ACCESO_10
                    Case 11
                        Boton = BTN_ACCESO_11
                    Case 12
                        Boton = BTN_ACCESO_12
                    Case 13
                        Boton = BTN_ACCESO_13
                    Case 14
                        Boton = BTN_ACCESO_14
                    Case 15
                        Boton = BTN_ACCESO_15
                    Case 16
                        Boton = BTN_ACCESO_16
                    Case 17
                        Boton = BTN_ACCESO_17
                    Case 18
                        Boton = BTN_ACCESO_18
                    Case 19
                        Boton = BTN_ACCESO_19
                    Case 20
                        Boton = BTN_ACCESO_20
                    Case Else
                        Exit While
                End Select

                ' The counter is bumped before the button is filled. Boton still points to the
                ' button chosen above, so this has no effect on which button gets this row.
                i += 1

                Boton.Tag = DR_ART("ID").ToString
                Dim STR_IMAGEN_REF As String = DR_ART("IMAGEN").ToString

                Boton.FlatAppearance.BorderSize = 1
                ToolTip1.SetToolTip(Boton, DR_ART("DESCRIPCION").ToString)
                Boton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                Boton.ForeColor = Color.Black
                ' A file is used only when a path is given and it exists. Otherwise the generic
                ' button image is used and the name is drawn as text.
                If STR_IMAGEN_REF <> "" And System.IO.File.Exists(STR_IMAGEN_REF) Then
                    ' Image.FromFile keeps the file locked while the image lives. Copying it into
                    ' a new Bitmap and disposing the original inside Using releases the file but
                    ' keeps the picture.
                    Using IMG_FICHERO As Image = Image.FromFile(STR_IMAGEN_REF)
                        Boton.BackgroundImage = New Bitmap(IMG_FICHERO)
                    End Using
                Else
                    Boton.BackgroundImage = My.Resources.Iconos.button
                    Dim FNT_ANTERIOR As Font = Boton.Font
                    ' Names shorter than 10 characters get 8 point text and longer ones 7 point,
                    ' so longer names have a better chance to fit on the button.
                    If DR_ART("NOMBRE").ToString.Length < 10 Then
                        Boton.Font = New Font(Boton.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)
                    Else
                        Boton.Font = New Font(Boton.Font.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)
                    End If
                    ' The replaced font is disposed only when it is not the parent's font object,
                    ' so a font still in use by the parent is never disposed here.
                    If Boton.Parent IsNot Nothing AndAlso FNT_ANTERIOR IsNot Boton.Parent.Font Then FNT_ANTERIOR.Dispose()
                    Boton.Text = DR_ART("NOMBRE").ToString
                End If
            End While

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all 20 shortcut buttons. The button's Tag holds the reference ID set by
    ''' CARGAR_BOTONES_ACCESO. The reference is fetched with its tax description and added to
    ''' GRID_LINEAS as a new line with quantity 1 and discount 0.
    ''' </summary>
    Private Sub BTN_ACCESO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_ACCESO_1.Click, BTN_ACCESO_2.Click, BTN_ACCESO_3.Click, BTN_ACCESO_4.Click, BTN_ACCESO_5.Click, BTN_ACCESO_6.Click, BTN_ACCESO_7.Click, BTN_ACCESO_8.Click, BTN_ACCESO_9.Click, BTN_ACCESO_10.Click, BTN_ACCESO_11.Click, BTN_ACCESO_12.Click, BTN_ACCESO_13.Click, BTN_ACCESO_14.Click, BTN_ACCESO_15.Click, BTN_ACCESO_16.Click, BTN_ACCESO_17.Click, BTN_ACCESO_18.Click, BTN_ACCESO_19.Click, BTN_ACCESO_20.Click
        Dim SQLStr As String = ""

        If CType(sender, Button).Tag Is "" Then Exit Sub
        ' Tag is a string here, and VB converts it to Long on assignment.
        Dim IDProducto As Long = CType(sender, Button).Tag

        ' AÑADIR LINEA DE VENTA
        If IDProducto > 0 Then
            Try
                ' CARGAR ART
                SQLStr = " SELECT A.ID, A.ID_USUARIO, A.ID_GRUPO, A.CODIGO, A.DESCRIPCION, A.PVP, B.DESCRIPCION AS IVA "
                SQLStr &= " FROM TBL_REFERENCIAS A "
                ' The tax type is matched by both user and id. A reference whose tax row is
                ' missing still comes back, with an empty IVA value, because of the LEFT JOIN.
                SQLStr &= " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.ID_USUARIO = B.ID_USUARIO AND A.IVA = B.ID "
                SQLStr &= " WHERE A.ELIMINADO = 0 AND A.ID = " & IDProducto

                If LID_GRUPO > 0 And BLN_REFERENCIAS Then
                    SQLStr &= " AND A.ID_GRUPO = " & LID_GRUPO
                Else
                    SQLStr &= " AND A.ID_USUARIO = " & LID_LOGIN
                End If

                Dim ws As New SoldaVioWs.Services
                ws.Url = STR_SERVIDOR & "/Services.asmx"
                Dim dtArticulos As DataTable
                Dim drArticulos As DataTableReader
                dtArticulos = ws.DB_DATATABLE(SQLStr, STR_TOKEN, STR_BD)
                drArticulos = dtArticulos.CreateDataReader

                While drArticulos.Read
                    Dim Cod As String = drArticulos("CODIGO").ToString
                    Dim STR_DESC As String = drArticulos("DESCRIPCION").ToString
                    Dim STR_PRECIO As String = STR_FORMATO(drArticulos("PVP").ToString, 3, 2)
                    Dim STR_IVA As String = drArticulos("IVA").ToString

                    ' The column order is fixed by what other code reads: 1 reference id, 2 code,
                    ' 3 description, 4 quantity, 5 price, 6 tax description, 7 discount percent, 8
                    ' employee. CALCULAR_TOTALES and the GUARDAR functions index these columns by
                    ' number.
                    GRID_LINEAS.Rows.Add(0, IDProducto, Cod, STR_DESC, "1", STR_PRECIO, STR_IVA, 0, LID_EMPLEADO.ToString)

                End While
                drArticulos.Close()
                ws.Dispose()
                ws = Nothing

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' This runs even after a failed query, so the totals always reflect whatever rows the
            ' grid holds.
            CALCULAR_TOTALES()
        End If

    End Sub
    Private Sub LW_FAMILIAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LW_FAMILIAS.Click
        ' Clicking a family fills the shortcut buttons with that family's references.
        If LW_FAMILIAS.FocusedItem.Text <> "" Then CARGAR_BOTONES_ACCESO(LW_FAMILIAS.FocusedItem.Text)
    End Sub
    ''' <summary>
    ''' The id is read before the customer form opens. After the form closes, the combo is reloaded
    ''' and that id is selected. If the combo then shows no text, nothing matched and the selection
    ''' falls back to LID_PRIMER_CLIENTE. The flag suppresses the debt and voucher messages while
    ''' this happens.
    ''' </summary>
    Private Sub CMB_CLIENTE_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMB_CLIENTE_NUEVO.Click

        Dim ID_NUEVO_CLIENTE As Long = OBTENER_ID("TBL_CLIENTES", "ID")
        FRM_CLIENTES_DETALLE.Ficha(2, 0)

        BLN_CARGAR_COMBOS = False
        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, True)
        CMB_CLIENTE.SelectedValue = ID_NUEVO_CLIENTE

        If CMB_CLIENTE.Text = "" Then
            CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
        End If

        BLN_CARGAR_COMBOS = True
    End Sub

    Private Sub LIMPIAR_TOTALES()
        TXT_SUMA.Text = ""
        TXT_DTO.Text = ""
        TXT_BASE_IMP.Text = ""
        TXT_IVA.Text = ""
        TXT_TOTAL.Text = ""
    End Sub

    ''' <summary>
    ''' Empties the sale: all grid lines and the five total boxes.
    ''' </summary>
    Public Sub LIMPIAR()
        GRID_LINEAS.Rows.Clear()
        LIMPIAR_TOTALES()
    End Sub

    ''' <summary>
    ''' Prices are treated as tax-included. For each row, gross = quantity × price. The line
    ''' discount is taken off, and the net is divided by (1 + rate/100) to get the base. Tax is then
    ''' everything left after discount and base. Example: quantity 2, price 12.10, discount 10, rate
    ''' 21. Gross is 24.20, discount 2.42 and net 21.78. The base is 21.78 × 100 / 121 = 18.00, so
    ''' tax is 24.20 − 2.42 − 18.00 = 3.78 and the total is 21.78.
    ''' </summary>
    Private Sub CALCULAR_TOTALES()

        Dim SUMA As Double = 0
        Dim DTO_LINEA As Double = 0
        Dim Pre As Double = 0
        Dim BASE_IMP As Double = 0
        Dim DTO As Double = 0
        Dim IVA As Double = 0
        Dim TOTAL As Double = 0
        Dim IVA_INC As Double = 0

        ' With fewer than two grid rows the totals are blanked instead of computed.
        If GRID_LINEAS.RowCount < 2 Then
            LIMPIAR_TOTALES()
            Exit Sub
        End If

        For i As Integer = 0 To GRID_LINEAS.Rows.Count - 1
            ' CLng rounds the quantity to a whole number before multiplying, so a fractional
            ' quantity never reaches the total as typed.
            Pre = CLng(GRID_LINEAS.Rows(i).Cells(4).Value) * CDbl(GRID_LINEAS.Rows(i).Cells(5).Value)
            SUMA += Pre
            DTO_LINEA = Pre * DBL_FILTRO(GRID_LINEAS.Rows(i).Cells(7).Value) / 100
            DTO += DTO_LINEA
            ' Column 6 holds the tax description added from TBL_AUX_TIPO_IVA. DBL_FILTRO reads it
            ' as the rate, so the description has to be numeric for the base to be correct.
            BASE_IMP = (Pre - DTO_LINEA) * 100 / (DBL_FILTRO(GRID_LINEAS.Rows(i).Cells(6).Value) + 100)
            IVA_INC += BASE_IMP
        Next
        ' Tax is derived by subtraction, so rounding differences between lines end up in the tax
        ' figure rather than in the base.
        IVA = SUMA - DTO - IVA_INC
        TOTAL = SUMA - DTO
        TXT_SUMA.Text = STR_FORMATO(SUMA.ToString, 3, 2)
        TXT_DTO.Text = STR_FORMATO(DTO.ToString, 3, 2)
        TXT_BASE_IMP.Text = STR_FORMATO(IVA_INC.ToString, 3, 2)
        TXT_IVA.Text = STR_FORMATO(IVA.ToString, 3, 2)
        TXT_TOTAL.Text = STR_FORMATO(TOTAL.ToString, 3, 2)

    End Sub

End Class
