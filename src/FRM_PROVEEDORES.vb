''' <summary>
''' Supplier list form that shows the current user's non-deleted suppliers in a grid and filters
''' them by name as the user types. Load checks the access flags, fills the grid with an unfiltered
''' query and wires the timer's Tick handler. Each keystroke restarts a one-second timer, and its
''' Tick runs the filtered query. The New button and a grid double click both open the detail form
''' and then refill the grid with the current search text. The double click also restores the row
''' and scroll position, and the timer is stopped and disposed when the form is disposed.
''' </summary>
Public Class FRM_PROVEEDORES
    Dim LID_LOCAL As Long
    ''' <summary>
    ''' Shared by TextChanged, Tick and Disposed; it only gets its interval and Tick handler in Load
    ''' and does not run until the first keystroke.
    ''' </summary>
    Dim tmrTimeNew As New Timer             'Temporizador

    Private Sub FRM_PROVEEDORES_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '***********************************************************************************************************
        'PROCEDIMIENTO PARA QUITAR EL BORDE DEL FORMULARIO AL CAMBIAR DE TAMAÑO
        '***********************************************************************************************************
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub

    Private Sub CMD_SALIR_Click(sender As Object, e As EventArgs) Handles CMD_SALIR.Click
        '************************************************************************************
        'SALIMOS DEL FORMULARIO
        '************************************************************************************
        Me.Dispose()
    End Sub

    Private Sub FRM_PROVEEDORES_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Stopping before disposing means no further Tick calls LLENAR_GRID_PROVEEDORES once the
        ' form is being torn down.
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub

    Private Sub CMD_NUEVO_Click(sender As Object, e As EventArgs) Handles CMD_NUEVO.Click
        '************************************************************************************
        'ESCRIBIMOS UN NUEVO PROVEEDOR
        '************************************************************************************
        FRM_PROVEEDORES_DETALLE.Ficha(2, 0)
        ' Refilling with the current search text keeps the user's filter in place after the detail
        ' form call returns.
        Call LLENAR_GRID_PROVEEDORES(TXT_BUSCAR.Text)
        TXT_BUSCAR.Focus()
    End Sub

    Private Sub FRM_PROVEEDORES_Load(sender As Object, e As EventArgs) Handles Me.Load
        '************************************************************************************
        'ASIGNAMOS EL COLOR DEL FORMULARIO
        '************************************************************************************
        Call ASIGNAR_COLOR_FORM(Me)
        '************************************************************************************
        '******************* SEGURIDAD **************************************************
        '************************************************************************************
        If BLN_SEG(INT_BLNSEG.PROVEEDORES) = False Then
            ' When access is denied the form disposes itself inside Load, and the grid fill and
            ' timer wiring below are skipped.
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' Read-only access only disables the New button here.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then CMD_NUEVO.Enabled = False
        '************************************************************************************
        'LLENAMOS EL GRID DE PROVEEDORES
        '************************************************************************************
        Dim STR_BUSQUEDA As String = ""
        ' An empty search makes LLENAR_GRID_PROVEEDORES add TOP 100 and no name filter.
        Call LLENAR_GRID_PROVEEDORES(STR_BUSQUEDA)
        TXT_BUSCAR.Focus()
        '************************************************************************************
        'ESPERAMOS 1 SEGUNDO CUANDO SE ESCRIBE PARA QUE SE REALICE LA CONSULTA
        '************************************************************************************
        tmrTimeNew.Interval = 1000
        ' The handler is attached in code because the timer is created with New rather than
        ' declared WithEvents.
        AddHandler tmrTimeNew.Tick, AddressOf tmrTimeNew_Tick

    End Sub

    ''' <summary>
    ''' Builds the query as text. With an empty search it adds TOP 100 and no LIKE clause; with a
    ''' search it lists every match. For example, O'Neil becomes LIKE '%O''Neil%'.
    ''' </summary>
    Private Sub LLENAR_GRID_PROVEEDORES(Optional ByVal STR_BUSQUEDA As String = "")
        Dim STR_SQL As String

        STR_SQL = "SELECT "

        If STR_BUSQUEDA = "" Then
            STR_SQL = STR_SQL + " TOP 100 "
        End If

        STR_SQL = STR_SQL + " ID, CODIGO, DNI, LTRIM(RTRIM(RAZON_SOCIAL)) AS RAZON, TELEFONO, MOVIL, EMAIL"
        STR_SQL = STR_SQL + " FROM TBL_PROVEEDORES"
        STR_SQL = STR_SQL + " WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN

        If STR_BUSQUEDA <> "" Then
            ' Doubling single quotes keeps a quote typed in the search box from ending the string
            ' literal.
            STR_SQL = STR_SQL + " AND RAZON_SOCIAL LIKE '%" & STR_BUSQUEDA.Replace("'", "''") & "%'"
        End If

        STR_SQL = STR_SQL + " ORDER BY LTRIM(RTRIM(RAZON_SOCIAL)) "

        ' Any exception from LLENAR_GRID is ignored and no message is shown.
        Try
            LLENAR_GRID(GRID_PROVEEDORES, STR_SQL, True, "", "")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GRID_PROVEEDORES_DoubleClick(sender As Object, e As EventArgs) Handles GRID_PROVEEDORES.DoubleClick
        '************************************************************************************
        'FUNCIóN de DOBLE CLICK para MODIFICAR PROVEEDORES
        '************************************************************************************
        Try
            If GRID_PROVEEDORES.Rows.Count < 1 Then Exit Sub
            'Hacemos backup de las posiciones
            Dim LNGPOSICION As Long = GRID_PROVEEDORES.CurrentRow.Index
            Dim INTPRIMERAFILA As Integer = GRID_PROVEEDORES.FirstDisplayedScrollingRowIndex()
            FRM_PROVEEDORES_DETALLE.Ficha(1, CLng(GRID_PROVEEDORES.CurrentRow.Cells("ID").Value))
            LLENAR_GRID_PROVEEDORES(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
            'Restituimos las posiciones
            GRID_PROVEEDORES.Rows(0).Selected = False
            GRID_PROVEEDORES.FirstDisplayedScrollingRowIndex = INTPRIMERAFILA
            GRID_PROVEEDORES.Rows(LNGPOSICION).Selected = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tmrTimeNew_Tick(sender As Object, e As EventArgs)
        '************************************************************************************
        'FUNCION de control de temporizador para llenar el grid
        '************************************************************************************
        tmrTimeNew.Stop()
        Call LLENAR_GRID_PROVEEDORES(TXT_BUSCAR.Text)
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(sender As Object, e As EventArgs) Handles TXT_BUSCAR.TextChanged
        '************************************************************************************
        'FUNCION de busqueda de proveedores con el grid
        '************************************************************************************
        tmrTimeNew.Stop()
        tmrTimeNew.Start()
    End Sub

    Private Sub CMD_VIDEO_Click(sender As Object, e As EventArgs) Handles CMD_VIDEO.Click
        '************************************************************************************
        'ABRIMOS EL VIDEO DE AYUDA
        '************************************************************************************
        Try
            ' The Using block disposes the Process object after launch, and any launch error is
            ' ignored.
            Using Sounds As New Process()
            Sounds.StartInfo.FileName = "https://youtu.be/ILhM7QVgs6s"
            Sounds.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            Sounds.Start()
            End Using
        Catch ex As Exception

        End Try
    End Sub
End Class
