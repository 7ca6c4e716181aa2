''' <summary>
''' A window that lists the current user's bonus records from TBL_AUX_BONOS in a grid and lets the
''' user filter, add and edit them. Loading checks permissions first, then fills the grid and wires
''' a one-second timer that debounces the search box. Adding or editing goes through
''' FRM_AUX_BONOS.Ficha, after which LLENAR_GRID_REFERENCIAS refills the grid with the current
''' search text. A double-click edit also tries to restore the previous selection and scroll
''' position.
''' </summary>
Public Class FRM_REFERENCIAS_BONOS

    Private LID_LOCAL As Long

    Private Sub FRM_REFERENCIAS_BONOS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' This runs on every resize, so any border style set elsewhere is removed again.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        ' Ficha is called with mode 2 and ID 0. When it returns, the grid is refilled using the
        ' current filter.
        FRM_AUX_BONOS.Ficha(2, 0)
        LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
        TXT_BUSCAR.Focus()
    End Sub

    Private Sub FRM_REFERENCIAS_BONOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)
        ' If the access check fails, Dispose and Exit Sub stop the grid from loading and the timer
        ' from being wired.
        If Not BLN_SEG(INT_BLNSEG.REFERENCIAS) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then CMD_NUEVO.Enabled = False
        LLENAR_GRID_REFERENCIAS()
        TXT_BUSCAR.Focus()
        ' The handler is attached here. It fires only after TXT_BUSCAR_TextChanged starts the
        ' timer.
        tmrTimeNew.Interval = 1000
        AddHandler tmrTimeNew.Tick, AddressOf tmrTimeNew_Tick
    End Sub

    Public Sub LLENAR_GRID_REFERENCIAS(Optional ByVal STR_BUSQUEDA As String = "")
        Dim SQL As String = ""
        SQL = "SELECT ID, NOMBRE, OBSERVACIONES, VISITAS, IMPORTE FROM TBL_AUX_BONOS "
        ' Only rows that are not deleted and belong to the logged-in user are listed.
        SQL &= " WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        If STR_BUSQUEDA <> "" Then
            ' Quotes are doubled. NOMBRE matches by prefix and OBSERVACIONES matches anywhere, so
            ' "ab" gives NOMBRE LIKE 'ab%' OR OBSERVACIONES LIKE '%ab%'.
            SQL &= " AND (NOMBRE LIKE '" & Replace(STR_BUSQUEDA, "'", "''")
            SQL &= "%' OR OBSERVACIONES LIKE '%" & Replace(STR_BUSQUEDA, "'", "''") & "%')"
        End If
        Try
            LLENAR_GRID(GRID_REFERENCIAS, SQL, True, "", "")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GRID_REFERENCIAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_REFERENCIAS.DoubleClick
        Try
            If GRID_REFERENCIAS.Rows.Count < 1 Then Exit Sub
            Dim INT_FILA As Long = GRID_REFERENCIAS.CurrentRow.Index
            ' The row index and scroll position are saved before the refill so they can be
            ' restored afterwards. If fewer rows return, the restore throws and the Catch ends the
            ' handler.
            Dim INT_DISPLAY As Integer = GRID_REFERENCIAS.FirstDisplayedScrollingRowIndex
            Dim lngID As Long = LNG_FILTRO(CStr(GRID_REFERENCIAS.CurrentRow.Cells("ID").Value))
            FRM_AUX_BONOS.Ficha(1, lngID)
            LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
            GRID_REFERENCIAS.Rows(0).Selected = False
            GRID_REFERENCIAS.FirstDisplayedScrollingRowIndex = INT_DISPLAY
            GRID_REFERENCIAS.Rows(INT_FILA).Selected = True
        Catch ex As Exception

        End Try
    End Sub

    Dim tmrTimeNew As New Timer

    Private Sub FRM_REFERENCIAS_BONOS_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The timer is stopped and released when the form goes away.
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub

    Private Sub tmrTimeNew_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Stopping the timer first makes each burst of typing trigger only one refill.
        tmrTimeNew.Stop()
        LLENAR_GRID_REFERENCIAS(TXT_BUSCAR.Text)
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Restarting on every keystroke delays the search until one second after the last change.
        tmrTimeNew.Stop()
        tmrTimeNew.Start()
    End Sub

    Private Sub CMD_VIDEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VIDEO.Click
        Try
            ' The link is handed to the shell to open. Any failure is ignored.
            Dim myProcess As New System.Diagnostics.Process
            myProcess.StartInfo.FileName = "https://youtu.be/VIDEO_ID"
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            myProcess.Start()
        Catch ex As Exception
        End Try
    End Sub
End Class
