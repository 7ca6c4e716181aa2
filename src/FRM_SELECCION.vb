''' <summary>
''' A modal picker lets the user choose one row from the results of a SQL query and hands back that
''' row's "ID" value. The caller runs FICHA, which fills GRID, then blocks in ShowDialog until the
''' form closes, and afterwards reads ID_BUSCADO. Double-click or Enter on GRID keeps the current
''' row's ID, while CMD_SALIR and the key handled in ProcessCmdKey reset it to zero.
''' </summary>
Public Class FRM_SELECCION
    ''' <summary>
    ''' Zero means nothing was chosen, and every cancel path writes zero here before closing.
    ''' </summary>
    Dim LNG_CAMPO_DEVUELTO As Long = 0

    Public ReadOnly Property ID_BUSCADO() As Long
        Get
            ID_BUSCADO = LNG_CAMPO_DEVUELTO
        End Get
    End Property

    Private Sub FRM_SELECCION_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        If GRID.RowCount > 0 Then
            GRID.Rows(0).Selected = False
        End If
    End Sub
    Private Sub FRM_SELECCION_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)
    End Sub
    Public Sub FICHA(ByVal STR_SQL As String, Optional ByVal STR_TITULO As String = "")
        ' Any failure here is reported to the user and the dialog is not shown, leaving ID_BUSCADO at zero.
        Try
            Me.StartPosition = FormStartPosition.CenterParent
            Me.TXT_NUMERO.Text = MOD_ACCESO_DATOS.LLENAR_GRID(GRID, STR_SQL, True, "", "").ToString
            If STR_TITULO <> "" Then
                Me.Text = STR_TITULO
            End If
            ' ShowDialog blocks, so ID_BUSCADO already holds the choice when FICHA returns.
            Me.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Windows.Forms.Message, ByVal keyData As Windows.Forms.Keys) As Boolean
        Dim ycode As Integer = msg.WParam.ToInt32
        Select Case ycode
            ' When the message's WParam is 27, the selection is cleared and the form closes, and
            ' the message still goes to the base handler.
            Case 27
                LNG_CAMPO_DEVUELTO = 0
                Me.Close()
            Case Else
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim CP As CreateParams = MyBase.CreateParams
            CP.ClassStyle = CP.ClassStyle Or 512
            Return CP
        End Get
    End Property
    Private Sub GRID_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID.DoubleClick
        Call ACEPTAR()
    End Sub
    Private Sub GRID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GRID.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ACEPTAR()
        End If
    End Sub
    Private Sub ACEPTAR()
        Try
            Try
                ' With no current row, no "ID" column or a value CLng cannot convert, this throws
                ' and the result falls back to zero.
                LNG_CAMPO_DEVUELTO = CLng(GRID.CurrentRow.Cells("ID").Value)
            Catch ex As Exception
                LNG_CAMPO_DEVUELTO = 0
            End Try
        Finally
            ' Finally closes the form whether or not an ID was read.
            Me.Close()
        End Try
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        LNG_CAMPO_DEVUELTO = 0
        Me.Close()
    End Sub
End Class
