' Lists the logged-in user's cross-sell entries in a grid, narrowed by a name search and an
' active/inactive filter, and saves a per-user VC flag taken from a checkbox. Load checks access,
' reads the flag, fills the grid and wires a one-second timer; each keystroke restarts that timer,
' so the grid reloads only after typing pauses. Creating or opening an entry goes through
' FRM_VENTACRUZADA_DETALLE.Ficha, and the grid is then reloaded with the current search text and
' filter. Saving inserts or updates the flag row and closes the form on success.
Option Explicit On
Imports System.Data.SqlClient
Public Class FRM_VENTACRUZADA
    Inherits System.Windows.Forms.Form


    Private Sub FRM_VENTACRUZADA_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ' Clears the first row's default selection on every repaint, so no row looks chosen until
        ' the user picks one.
        If GRID_VENTA_CRUZADA.RowCount > 0 Then GRID_VENTA_CRUZADA.Rows(0).Selected = False

    End Sub
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Dispose()
    End Sub
    Private Sub CMD_NUEVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO.Click
        Try
            ' Called with 2 and an ID of 0 here, but with 1 and the row's ID on double-click; the
            ' list is reloaded afterwards so the search text still applies.
            FRM_VENTACRUZADA_DETALLE.Ficha(2, 0)
            LLENAR_GRID_VENTACRUZADA(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FRM_VENTACRUZADA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ASIGNAR_COLOR_FORM(Me)

        ' Without access the form is disposed and Load exits before the grid or the timer is set
        ' up.
        If BLN_SEG(INT_BLNSEG.VENTACRUZADA) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Dispose()
            Exit Sub
        End If
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then

            CMD_NUEVO.Enabled = False
            CMD_GUARDAR.Enabled = True
        End If

        ' The box is checked when the user's stored VC value is non-zero.
        CHK_IMPRIMIR.Checked = LNG_SCALAR("SELECT VC FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN, "", "") <> 0
        LLENAR_GRID_VENTACRUZADA()

        TXT_BUSCAR.Focus()
        tmrTimeNew.Interval = 1000
        ' The timer is declared without WithEvents, so its handler is attached here; 1000 ms sets
        ' the pause length before a search runs.
        AddHandler tmrTimeNew.Tick, AddressOf tmrTimeNew_Tick
    End Sub
    ''' <summary>
    ''' Every query is limited to the current user. Quotes in the search text are doubled, so O'Neil
    ''' becomes LIKE '%O''Neil%'. INT_HISTORICO 2 adds ACTIVO = 1, 3 adds ACTIVO = 0, and any other
    ''' value adds no filter. Newest FECHA_DESDE comes first.
    ''' </summary>
    Private Sub LLENAR_GRID_VENTACRUZADA(Optional ByVal STR_BUSQUEDA As String = "")
        Dim SQL As String = ""

        SQL &= " SELECT ID, ACTIVO, NOMBRE, FECHA_DESDE, FECHA_HASTA, IMPORTE, TIPO, VALOR "
        SQL &= " FROM CS_MARKETING_VENTACRUZADA A "

        SQL &= " WHERE ID_USUARIO = " & LID_LOGIN
        If STR_BUSQUEDA <> "" Then
            SQL &= " AND NOMBRE LIKE '%" & STR_BUSQUEDA.Replace("'", "''") & "%'"
        End If
        Select Case INT_HISTORICO
            Case 2 'ACTIVAS
                SQL &= " AND ACTIVO = 1"
            Case 3 'DESACTIVAS
                SQL &= " AND ACTIVO = 0"
        End Select
        SQL &= " ORDER BY FECHA_DESDE DESC"

        LLENAR_GRID(GRID_VENTA_CRUZADA, SQL, True, "", "")
    End Sub

    Private Sub GRID_VENTA_CRUZADA_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_VENTA_CRUZADA.DoubleClick
        Try
            If GRID_VENTA_CRUZADA.Rows.Count < 1 Then
                Exit Sub
            End If

            ' Row index and scroll position are saved before the detail form opens, because the
            ' reload resets them; both are restored afterwards.
            Dim RowSel As Long = GRID_VENTA_CRUZADA.CurrentRow.Index
            Dim FirstDisplayed As Integer = GRID_VENTA_CRUZADA.FirstDisplayedScrollingRowIndex
            FRM_VENTACRUZADA_DETALLE.Ficha(1, GRID_VENTA_CRUZADA.CurrentRow.Cells("ID").Value)
            LLENAR_GRID_VENTACRUZADA(TXT_BUSCAR.Text)
            TXT_BUSCAR.Focus()
            GRID_VENTA_CRUZADA.Rows(0).Selected = False
            GRID_VENTA_CRUZADA.FirstDisplayedScrollingRowIndex = FirstDisplayed
            GRID_VENTA_CRUZADA.Rows(RowSel).Selected = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TXT_BUSCAR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_BUSCAR.TextChanged
        ' Stop then Start resets the countdown, so typing "abc" quickly runs one search a second
        ' after the last key.
        tmrTimeNew.Stop()
        tmrTimeNew.Start()

    End Sub
    Private Sub tmrTimeNew_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Stopping first makes the timer fire once per pause instead of every second.
        tmrTimeNew.Stop()
        LLENAR_GRID_VENTACRUZADA(TXT_BUSCAR.Text)
    End Sub
    Private Sub FRM_VENTACRUZADA_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        tmrTimeNew.Stop()
        tmrTimeNew.Dispose()
    End Sub
    ''' <summary>
    ''' Filter state: 1 shows all rows, 2 active ones, 3 inactive ones; it starts at 1.
    ''' </summary>
    Dim INT_HISTORICO As Integer = 1
    Dim tmrTimeNew As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Clicking the CMD_TIPO button itself also returns to showing all rows.
    ''' </summary>
    Private Sub TodoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_TIPO.ButtonClick, TodoToolStripMenuItem.Click
        INT_HISTORICO = 1
        LLENAR_GRID_VENTACRUZADA(TXT_BUSCAR.Text)
    End Sub

    Private Sub CompletadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompletadoToolStripMenuItem.Click
        INT_HISTORICO = 2
        LLENAR_GRID_VENTACRUZADA(TXT_BUSCAR.Text)
    End Sub
    Private Sub PendienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PendienteToolStripMenuItem.Click
        INT_HISTORICO = 3
        LLENAR_GRID_VENTACRUZADA(TXT_BUSCAR.Text)
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If GUARDAR() Then
            Dispose()
        End If
    End Sub
    Private Function GUARDAR() As Boolean
        Dim SQL As String = ""
        Dim LNG_ID As Long = LNG_SCALAR("SELECT ID FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN, "", "")

        ' An ID of 0 is treated as meaning no row exists yet, so one is inserted; otherwise the
        ' row matching both ID and user is updated.
        If LNG_ID = 0 Then
            SQL = "INSERT INTO TBL_MARKETING_PUNTOS (ID_USUARIO, VC)"
            SQL &= " VALUES (" & LID_LOGIN & "," & BOOL_FORMATO(CHK_IMPRIMIR.Checked) & ")"
        Else
            SQL = "UPDATE TBL_MARKETING_PUNTOS SET VC = " & BOOL_FORMATO(CHK_IMPRIMIR.Checked)
            SQL &= " WHERE ID = " & LNG_ID & " AND ID_USUARIO = " & LID_LOGIN
        End If


        ' On failure the message is shown and False keeps the form open, because CMD_GUARDAR_Click
        ' disposes only on True.
        If SQL_QUERY(SQL, "", "") = False Then
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub CMD_VIDEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VIDEO.Click
        Try
            ' Opens the video address by passing it to Process as the file name; the empty Catch
            ' ignores any failure to launch.
            Dim Pro As New Process
            Dim url As String = "https://youtu.be/TtLdNAQTao4"
            Pro.StartInfo.FileName = url
            Pro.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            Pro.Start()
        Catch ex As Exception

        End Try
    End Sub
End Class
