Imports System.Reflection

''' <summary>
''' A grid that behaves, where the program's screens rely on it, as .NET's DataGridView does and
''' Mono's does not: cells found by column name in any case (the sales code names the same
''' column "Precio", "PRECIO" or "precio"), a row typed into the new row made a line with its
''' RowsAdded, no RowsRemoved for Mono's own removal of the new row nor CellFormatting while it
''' binds a grid again, and icons drawn in image cells.
''' </summary>
Public Class DataGridViewMono
    Inherits DataGridView

    Default Public Overloads Property Item(ByVal columnName As String, ByVal rowIndex As Integer) As DataGridViewCell
        Get
            Return MyBase.Item(Columns.Cast(Of DataGridViewColumn).First(Function(c) String.Equals(c.Name, columnName, StringComparison.OrdinalIgnoreCase)).Index, rowIndex)
        End Get
        Set(ByVal value As DataGridViewCell)
            MyBase.Item(Columns.Cast(Of DataGridViewColumn).First(Function(c) String.Equals(c.Name, columnName, StringComparison.OrdinalIgnoreCase)).Index, rowIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' Mono keeps a row typed into the new row as the new row until CellEndEdit has been raised
    ''' (its handlers read the typed code as empty), raises no RowsAdded, where the screens give a
    ''' new line its defaults, and then moves the current cell down. As .NET does, the typed row
    ''' becomes a line first and a new row is added below, with RowsAdded raised while the typed
    ''' row is still the current one.
    ''' </summary>
    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        If e.RowIndex = NewRowIndex AndAlso DataSource Is Nothing AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
            Const PRIVADO As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
            GetType(DataGridView).GetField("new_row_editing", PRIVADO).SetValue(Me, False)
            GetType(DataGridView).GetField("editing_row", PRIVADO).SetValue(Me, Nothing)
            GetType(DataGridView).GetMethod("PrepareEditingRow", PRIVADO).Invoke(Me, {False, False})
            OnRowsAdded(New DataGridViewRowsAddedEventArgs(NewRowIndex, 1))
        End If
        MyBase.OnCellEndEdit(e)
    End Sub

    ''' <summary>
    ''' Mono takes the new row out and back in when the grid's window is made, raising RowsRemoved
    ''' while the last line reads as the new row, so the screens' recounts leave it out; .NET
    ''' raises nothing for it.
    ''' </summary>
    Protected Overrides Sub OnRowsRemoved(ByVal e As DataGridViewRowsRemovedEventArgs)
        If AllowUserToAddRows AndAlso e.RowIndex >= Rows.Count Then Exit Sub
        MyBase.OnRowsRemoved(e)
    End Sub

    Private BLN_ENLAZANDO As Boolean

    ''' <summary>
    ''' Mono binds the grid again when its window is made, taking its columns out one by one and
    ''' formatting the rows left, whose cells the screens' CellFormatting handlers then miss; .NET
    ''' does not, so the handlers are not called meanwhile.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        BLN_ENLAZANDO = True
        MyBase.OnHandleCreated(e)
        BLN_ENLAZANDO = False
    End Sub

    ''' <summary>Mono's image cell draws only an Image: an icon is drawn as its bitmap.</summary>
    Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
        If TypeOf e.Value Is Icon Then e.Value = DirectCast(e.Value, Icon).ToBitmap
        If Not BLN_ENLAZANDO Then MyBase.OnCellFormatting(e)
    End Sub
End Class
