Public Class FRM_SELECCION_FILTRO

    Dim LNG_CAMPO_DEVUELTO As Long = 0
    Dim CAMPO As String = ""
    Dim TABLA As String = ""
    Dim TODOS As Boolean = True
    Dim tmrTimeNew As New System.Windows.Forms.Timer

    ''' <summary>
    ''' ACEPTAR reads CurrentRow, so clearing this highlight leaves the returned ID unchanged.
    ''' </summary>
    Private Sub FRM_SELECCION_FILTRO_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If GRID.RowCount > 0 Then
            GRID.Rows(0).Selected = False
        End If
    End Sub

    Private Sub FRM_SELECCION_FILTRO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        ' This one-second interval is the delay that TXT_BUSCAR_TextChanged waits before the grid
        ' is requeried.
        tmrTimeNew.Interval = 1000
        AddHandler tmrTimeNew.Tick, AddressOf tmrTimeNew_Tick
    End Sub

    Public ReadOnly Property ID_BUSCADO() As Long
        Get
            Return LNG_CAMPO_DEVUELTO
        End Get
    End Property

    Public Sub FICHA(ByVal STR_CAMPO As String, ByVal STR_TABLA As String, Optional ByVal STR_TITULO As String = "", Optional ByVal BLN_TODOS As Boolean = True)
        CAMPO = STR_CAMPO
        TABLA = STR_TABLA
        TODOS = BLN_TODOS
        Dim STR_SQL As String = ""
        If BLN_TODOS Then
            STR_SQL = "SELECT 0 AS ID, 'TODOS' AS DESCRIPCION FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN & " UNION ALL "
        End If
        ' TABLA is wrapped as a derived table, so it may be a table name or a full SELECT, but it
        ' must expose ID, ELIMINADO, ID_USUARIO and the CAMPO column.
        STR_SQL &= "SELECT ID, " & CAMPO &
            " FROM (" & TABLA & ") A WHERE A.ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        Try
            Me.StartPosition = FormStartPosition.CenterParent
            Me.TXT_NUMERO.Text = LLENAR_GRID(GRID, STR_SQL, True, "", "").ToString()
            If STR_TITULO <> "" Then Me.Text = STR_TITULO
            TXT_BUSCAR.Select()
            TXT_BUSCAR.Focus()
            ' ShowDialog blocks until the dialog closes, so ID_BUSCADO holds the pick when FICHA
            ' returns, and an exception leaves the result unchanged.
            Me.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
         ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' WParam holds the key code here, and after Escape resets the result the base class still
        ' processes the key.
        Dim numero As Integer = msg.WParam.ToInt32()
        Select Case numero
            Case Keys.Escape
                LNG_CAMPO_DEVUELTO = 0
                Close()
        End Select

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Disables the title-bar close button, so the dialog ends only through paths that set the
    ''' result.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const CS_NOCLOSE As Integer = &H200
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property

    Private Sub GRID_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID.DoubleClick
        ACEPTAR()
    End Sub

    Private Sub GRID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GRID.KeyDown
        If e.KeyCode = Keys.Enter Then
            ACEPTAR()
        End If
    End Sub

    Private Sub tmrTimeNew_Tick(ByVal sender As Object, ByVal e As EventArgs)

        tmrTimeNew.Stop()
        Try
            Dim STR_SQL As String = ""
            If TXT_BUSCAR.Text.Trim = "" And TODOS Then
                STR_SQL = "SELECT 0 AS ID, 'TODOS' AS DESCRIPCION FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN & " UNION ALL "
            End If
            STR_SQL &= "SELECT ID, " & CAMPO & _
                " FROM (" & TABLA & ") A WHERE A.ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " "

            If TXT_BUSCAR.Text <> "" Then
                ' Doubling single quotes keeps the typed text inside the LIKE literal, so O'NEIL
                ' becomes '%O''NEIL%'.
                STR_SQL &= " And " & CAMPO & " Like '%" & TXT_BUSCAR.Text.Replace("'", "''") & "%'"
            End If
            ' Errors are caught without any message, so typing never raises a dialog.
            Me.TXT_NUMERO.Text = LLENAR_GRID(GRID, STR_SQL, True, "", "").ToString()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Restarting the timer debounces typing: "ABC" typed quickly gives one query, a second after
    ''' the C.
    ''' </summary>
    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        tmrTimeNew.Stop()
        tmrTimeNew.Start()
    End Sub

    ''' <summary>
    ''' No current row or a non-numeric ID gives 0, and the dialog closes either way.
    ''' </summary>
    Private Sub ACEPTAR()
        Try
            Try
                ' Both queries select a column named ID, which this lookup depends on.
                LNG_CAMPO_DEVUELTO = CLng(GRID.CurrentRow.Cells("ID").Value)
            Catch ex As Exception
                LNG_CAMPO_DEVUELTO = 0
            End Try
        Finally
            Close()
        End Try
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CMD_SALIR.Click
        LNG_CAMPO_DEVUELTO = 0
        Me.Close()
    End Sub

End Class
