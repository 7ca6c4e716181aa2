''' <summary>
''' Checks that the main form, built on the UI thread, gets created with its menu strip.
''' </summary>
Public Class BuildTests
    <Fact>
    Public Sub MainFormIsCreatedWithItsResources()
        Ui.Run(Sub()
                   Dim f As New FRM_MAIN()
                   Assert.NotNull(f.MenuStrip1)
                   f.Dispose()
               End Sub)
    End Sub
End Class
