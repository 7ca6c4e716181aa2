''' <summary>
''' A list whose SelectedValue finds its row whatever the number type of the value, as .NET's
''' ComboBox does: Mono's compares with Equals, so an id read as Long or Double never matches the
''' Int32 ids of the rows the data server returns, and the list is left with nothing chosen.
''' </summary>
Public Class ComboBoxMono
    Inherits ComboBox

    Public Shadows Property SelectedValue As Object
        Get
            Return MyBase.SelectedValue
        End Get
        Set(ByVal value As Object)
            Dim DT As DataTable = TryCast(DataSource, DataTable)
            If DT IsNot Nothing AndAlso TypeOf value Is ValueType AndAlso DT.Columns.Contains(ValueMember) Then
                value = Convert.ChangeType(value, DT.Columns(ValueMember).DataType)
            End If
            MyBase.SelectedValue = value
        End Set
    End Property
End Class
