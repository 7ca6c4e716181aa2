' What a login sets, for the tests that start behind the licence check: a fresh account database
' on the stand-in server (http://127.0.0.1:52971), brought up to date by the program's own
' SQL_ACTUALIZAR_BD, and every permission of the account's administrator.
Public Module TestSession
    Public Const SERVIDOR As String = "http://127.0.0.1:52971/ServiciosWS"

    ''' <summary>Logs in as a new account with its own empty database; returns its tenant id.</summary>
    Public Function Login(Optional tenant As Long = 1) As Long
        LID_LOGIN = tenant
        STR_USER = "test"
        STR_SERVIDOR = SERVIDOR
        STR_BD = "TEST_" & Guid.NewGuid().ToString("N").Substring(0, 12).ToUpper()
        STR_TOKEN = OBTENER_TOKEN()
        ' the business activity a login reads from the account's company row, which a new one lacks
        LID_ACTIVIDAD = 0
        For i = 0 To 32
            BLN_SEG(i) = Not (i >= 26 And i <= 31)
        Next
        SQL_ACTUALIZAR_BD()
        Return tenant
    End Function

    ''' <summary>
    ''' The main window as the login leaves it, behind which the menus open their screens. Its Load
    ''' is the login itself, which the test session has stood in for, so it is not run. Each test
    ''' disposes it on the UI thread, which Mono's finalizers cannot do at exit.
    ''' </summary>
    Public Function Principal() As FRM_MAIN
        Dim main = ZALVORIO.My.MyProject.Forms.FRM_MAIN
        If Not main.Visible Then
            RemoveHandler main.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), main, "FRM_MAIN_Load"), EventHandler)
            main.Show()
        End If
        Return main
    End Function
End Module
