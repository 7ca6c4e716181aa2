''' <summary>
''' A list whose SelectedValue finds its row whatever the type of the value, as .NET's ComboBox
''' does: Mono's compares with Equals, so an id set as Long, Double or numeric String never matches
''' the Int32 ids of the rows the data server returns (or the other way), and nothing is chosen.
''' The value is converted to the type of the list's values first.
''' </summary>
Public Class ComboBoxMono
    Inherits ComboBox

    Public Shadows Property SelectedValue As Object
        Get
            Return MyBase.SelectedValue
        End Get
        Set(ByVal value As Object)
            If Items.Count > 0 AndAlso TypeOf value Is IConvertible Then
                Try
                    value = Convert.ChangeType(value, FilterItemOnProperty(Items(0), ValueMember).GetType)
                Catch ex As Exception
                End Try
            End If
            MyBase.SelectedValue = value
        End Set
    End Property
End Class
