Imports ZALVORIO.MOD_OPERACIONES
Imports ZALVORIO.MOD_VARIABLES
Imports ZALVORIO.MOD_ACCESO_DATOS
Partial Public Class FRM_PRINCIPAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces Temp's contents with clones of every item in Original. CARGAR_FAMILIAS uses it to
    ''' keep templist as the full family list that Filter reads from.
    ''' </summary>
    Private Sub RefreshMyList(ByVal Original As ListView, ByVal Temp As ListView)
        Temp.Items.Clear()
        For Each Li As ListViewItem In Original.Items
            Temp.Items.Add(Li.Clone())
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds Original from templist rather than from itself, so the list can both narrow and
    ''' widen as the search changes. An item is kept when its first column contains the text,
    ''' ignoring case, or always when the text is empty. For example, "ac" keeps both "ACEROS" and
    ''' "Placas".
    ''' </summary>
    Private Sub Filter(ByVal Original As ListView, Optional ByVal FilterText As String = "")
        ' BeginUpdate and EndUpdate stop the list from repainting after each added item.
        Original.BeginUpdate()
        Original.Items.Clear()
        For Each _LI As ListViewItem In templist.Items
            If _LI.SubItems(0).Text.ToUpper.Contains(FilterText.ToUpper) Or FilterText = "" Then
                Original.Items.Add(_LI.Clone())
            End If
        Next
        Original.EndUpdate()
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        If Not TXT_BUSCAR.Text = "" Then
            Filter(LW_FAMILIAS, TXT_BUSCAR.Text)
        Else
            Filter(LW_FAMILIAS)
        End If
    End Sub

    Private Sub FRM_PRINCIPAL_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize puts the window back to borderless.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

    End Sub

    Private Sub FRM_PRINCIPAL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call ASIGNAR_COLOR_FORM(Me)

        Dim _DR_TELEFONO As String = "600.123.456"

        ' The phone label uses the built-in number unless the DR_TELEFONO registry setting holds a
        ' non-empty value.
        If GetSetting("ZALVORIO", "GENERAL", "DR_TELEFONO", "") <> "" Then
            _DR_TELEFONO = GetSetting("ZALVORIO", "GENERAL", "DR_TELEFONO", "")
        End If

        LBL_TELEFONO.Text = "(+34) " & _DR_TELEFONO

        ' The points layout is applied synchronously, before the loader threads start.
        Call APLICAR_CONFIGURACION_PUNTOS()

        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            CMD_FACTURAR.Enabled = False
            CMD_PRESUPUESTO.Enabled = False
            ToolStripButton1.Enabled = False
        End If

        ' Four loaders start on their own threads, and Load does not wait for them.
        ' CARGAR_FAMILIAS and CARGAR_CLIENTES re-run themselves on the UI thread through Invoke,
        ' while CARGAR_COMBOS and RECARGAR_IVA do their work on the new thread.
        Dim ThreadCargarCombos As Threading.Thread
        ThreadCargarCombos = New Threading.Thread(AddressOf CARGAR_COMBOS)
        ThreadCargarCombos.Start()

        Dim ThreadCargarClientes As Threading.Thread
        ThreadCargarClientes = New Threading.Thread(AddressOf CARGAR_CLIENTES)
        ThreadCargarClientes.Start()

        Dim ThreadRecargarIva As Threading.Thread
        ThreadRecargarIva = New Threading.Thread(AddressOf RECARGAR_IVA)
        ThreadRecargarIva.Start()

        Dim ThreadCargarFamilias As Threading.Thread
        ThreadCargarFamilias = New Threading.Thread(AddressOf CARGAR_FAMILIAS)
        ThreadCargarFamilias.Start()

        Call LIMPIAR()


        Me.Text = "Pantalla Principal USUARIO: " & STR_USER

    End Sub

    ''' <summary>
    ''' Reads this user's points row into BLN_PUNTOS, BLN_IMPRIMIR_PUNTOS and LNG_VALIDEZ, then lays
    ''' out the left panel. FRM_MARKETING_PUNTOS calls it again after a save. With no row, or when
    ''' the query fails, the three variables keep their previous values.
    ''' </summary>
    Sub APLICAR_CONFIGURACION_PUNTOS()
        Dim STRSQL As String = ""
        STRSQL = "SELECT * FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN
        Try
            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT As DataTable = WS.DB_DATATABLE(STRSQL, STR_TOKEN, STR_BD)
            Dim DTr As DataTableReader = DT.CreateDataReader
            While DTr.Read
                BLN_PUNTOS = LNG_FILTRO(DTr.Item("ACTIVAR").ToString)
                BLN_IMPRIMIR_PUNTOS = LNG_FILTRO(DTr.Item("IMPRIMIR").ToString)
                LNG_VALIDEZ = LNG_FILTRO(DTr.Item("VALIDEZ").ToString)
            End While
            DTr.Close()
            WS.Dispose()
            WS = Nothing
        Catch ex As Exception

        End Try
        ' The points panel shows only when the program is active and the user has the points
        ' permission. Each branch sets fixed positions, putting the search box at the top when the
        ' panel shows and at the bottom otherwise.
        If BLN_PUNTOS = True And BLN_SEG(INT_BLNSEG.PUNTOS) = True Then
            Label14.Visible = False
            Label1.Visible = False
            PNL_PUNTOS.Visible = True
            LW_FAMILIAS.Height = 334
            LW_FAMILIAS.Location = New Point(6, 38)
            CMB_CLIENTE.Location = New Point(6, 378)
            CMB_CLIENTE_NUEVO.Location = New Point(6, 411)
            CMD_CLIENTE.Location = New Point(130, 411)
            CMD_LIMPIAR.Location = New Point(224, 411)
            PNL_DTO.Location = New Point(6, 518)
            TXT_BUSCAR.Location = New Point(6, 6)
            PNL_PUNTOS.Location = New Point(6, 449)
        Else
            Label14.Visible = True
            Label1.Visible = True
            PNL_PUNTOS.Visible = False
            LW_FAMILIAS.Height = 366
            LW_FAMILIAS.Location = New Point(6, 6)
            Label14.Location = New Point(6, 375)
            CMB_CLIENTE.Location = New Point(6, 397)
            CMB_CLIENTE_NUEVO.Location = New Point(6, 430)
            CMD_CLIENTE.Location = New Point(130, 430)
            CMD_LIMPIAR.Location = New Point(224, 430)
            PNL_DTO.Location = New Point(6, 467)
            Label1.Location = New Point(6, 520)
            TXT_BUSCAR.Location = New Point(6, 542)

        End If
    End Sub
    Sub CARGAR_COMBOS()
        Try
            LID_NUMERO_EMPLEADOS = LNG_SCALAR("SELECT EMPLEADOS FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, "", "")

            Dim i As Integer
            ' Adds one item per employee number, from 1 up to the count stored in
            ' TBL_DATOS_CONTROL; a count of 0 adds none.
            For i = 1 To LID_NUMERO_EMPLEADOS
                Empleado.Items.Add(i.ToString)
            Next

            LISTA_REFERENCIAS = RECARGAR_REFERENCIAS()

        Catch ex As Exception
            MsgBox("Error al cargar empleados y referencias: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Sub CARGAR_FAMILIAS()
        ' When called from a loader thread, the method runs itself again on the UI thread through
        ' Invoke, and the thread-side call then returns.
        If Me.InvokeRequired Then
            Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf CARGAR_FAMILIAS))
            Return
        End If
        Dim STRSQL As String = ""
        Try
            LW_FAMILIAS.Items.Clear()
        Catch ex As Exception

        End Try
        Try
            STRSQL = "SELECT DISTINCT MARCA FROM TBL_REFERENCIAS WHERE PRINCIPAL = 1 AND ELIMINADO = 0 "

            If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                STRSQL = STRSQL & " AND ID_GRUPO = " & LID_GRUPO
            Else
                STRSQL = STRSQL & " AND ID_USUARIO = " & LID_LOGIN
            End If
            STRSQL = STRSQL & " ORDER BY MARCA "

            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT As DataTable = WS.DB_DATATABLE(STRSQL, STR_TOKEN, STR_BD)
            Dim DTr As DataTableReader = DT.CreateDataReader
            While DTr.Read
                LW_FAMILIAS.Items.Add(DTr.Item("MARCA").ToString, 0)

            End While
            DTr.Close()
            WS.Dispose()
            WS = Nothing
        Catch ex As Exception
            MsgBox("Error al cargar las familias: " & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Finally keeps templist matched to whatever was loaded and enables the search box,
            ' even after an error.
            RefreshMyList(LW_FAMILIAS, templist)
            TXT_BUSCAR.Enabled = True
        End Try

        ' DT_REFERENCIAS, the table CARGAR_BOTONES_ACCESO filters by family, is loaded only after
        ' the family list has been filled.
        DT_REFERENCIAS = DTT_REFERENCIAS_CARGA()
    End Sub
    Sub CARGAR_CLIENTES()
        If Me.InvokeRequired Then
            Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf CARGAR_CLIENTES))
            Return
        End If
        Try
            BLN_CARGAR_COMBOS = False

            LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, True)

            ' The default customer is the lowest-ID non-deleted customer with code "00001";
            ' CMB_CLIENTE_NUEVO_Click falls back to it.
            LID_PRIMER_CLIENTE = LNG_SCALAR("SELECT MIN(ID) FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND CODIGO = '00001' AND ID_USUARIO = " & LID_LOGIN, "", "")

            CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE

            BLN_CARGAR_COMBOS = True

        Catch ex As Exception
            MsgBox("Error al cargar los clientes: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Sub RECARGAR_IVA()
        Dim STRSQL As String = ""

        ' The VAT list is cleared and then refilled with this user's non-deleted VAT descriptions.
        Iva.Items.Clear()

        Try
            STRSQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN

            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT As DataTable = WS.DB_DATATABLE(STRSQL, STR_TOKEN, STR_BD)
            Dim DTr As DataTableReader = DT.CreateDataReader
            While DTr.Read
                Iva.Items.Add(DTr.Item("DESCRIPCION").ToString)
            End While
            DTr.Close()
            WS.Dispose()
            WS = Nothing
        Catch ex As Exception
            MsgBox("Error al cargar los tipos de IVA: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
