''' <summary>
''' A line grid whose cells are found by column name in any case, as .NET's DataGridView finds
''' them: Mono's compares the names exactly, and the sales code names the same column as
''' "Precio", "PRECIO" or "precio".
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
End Class
