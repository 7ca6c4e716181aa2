Imports System.IO
Imports System.Net

Partial Public Class FRM_MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates a desktop shortcut to the running executable, with its first embedded icon and the
    ''' install folder as working directory. Any failure is swallowed, so a missing shortcut never
    ''' stops startup.
    ''' </summary>
    Private Sub CreateShortCut(ByVal FileName As String, ByVal Title As String)
        Try
            Dim wsh As Object = CreateObject("WScript.Shell")
            Dim sc As Object = wsh.CreateShortcut(FileName)
            sc.TargetPath = Application.ExecutablePath
            sc.WindowStyle = 1
            sc.Description = Title
            sc.WorkingDirectory = Application.StartupPath
            sc.IconLocation = Application.ExecutablePath & ", 0"
            sc.Arguments = String.Empty
            sc.Save()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Ticks once the timer is enabled at the end of HACER_LOGIN. It forces a fresh login when the
    ''' idle value reaches 180 and the PASSWORD setting is 1.
    ''' </summary>
    Private Sub TimerEventHandler(ByVal obj As Object, ByVal ergs As EventArgs)
        Dim x As New IdleTime
        If LNG_FILTRO(x.IdleTimeInfo) >= 180 And LNG_FILTRO(GetSetting("ZALVORIO", "GENERAL", "PASSWORD", "")) = 1 Then
            HACER_LOGIN(False)
        End If
    End Sub

    Private Sub FRM_MAIN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strVS As String = ""

        ' Lets the worker threads started in HACER_LOGIN touch controls without the cross-thread
        ' check throwing.
        CheckForIllegalCrossThreadCalls = False

        ASIGNAR_COLOR_FORM(Me)

        ' The handler is attached once, here. The timer itself only starts when HACER_LOGIN
        ' enables it.
        AddHandler t.Tick, AddressOf TimerEventHandler

        Try
            Dim NEWRUTA As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "Intacto Red.exe")
            Dim ACCBASE As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "Intacto Red.lnk")
            ' The shortcut is made only when neither a shortcut nor a copy of the executable is
            ' already on the desktop.
            If Not IO.File.Exists(ACCBASE) And Not IO.File.Exists(NEWRUTA) Then
                CreateShortCut(ACCBASE, "Intacto Red")
            End If
            ' Deletes the copy that a previous update renamed aside.
            If IO.File.Exists(Application.StartupPath & "\Intacto Red.old") Then
                IO.File.Delete(Application.StartupPath & "\Intacto Red.old")
            End If
        Catch ex As Exception
        End Try

        Try
            Dim req As System.Net.WebRequest
            req = req.Create("https://servidor.example/version.txt")
            Using resp As System.Net.WebResponse = req.GetResponse
                Using reader As New System.IO.StreamReader(resp.GetResponseStream)
                    strVS = reader.ReadLine.ToString
                End Using
            End Using
        Catch ex As Exception
            ' If the server cannot be read, the installed version is used, so the comparison below
            ' finds no update.
            strVS = STR_VERSION
        End Try

        ' Dots are removed before the numbers are compared, so "2.1.5" becomes 215 and "2.1.4"
        ' becomes 214, and an update is offered.
        If LNG_FILTRO(strVS.Replace(".", "")) > LNG_FILTRO(STR_VERSION.Replace(".", "")) Then
            If MsgBox("la version que tiene instalada del programa es la: " & STR_VERSION & " hay disponible la actualizacion: " & strVS & ". ¿Desea descargarla?", MsgBoxStyle.YesNo) = vbYes Then
                Dim wb As WebClient
                Dim BLN_RENOMBRADO As Boolean = False
                Dim url_to_download_from As String = "https://descargas.example/download/Intacto_Red.exe"
                Try
                    If IO.File.Exists(Application.StartupPath & "\Intacto Red.old") Then
                        IO.File.Delete(Application.StartupPath & "\Intacto Red.old")
                    End If
                    ' Renames the running executable out of the way so the download can take its
                    ' name. The .old copy is deleted on the next start.
                    My.Computer.FileSystem.RenameFile(Application.StartupPath & "\Intacto Red.exe", "Intacto Red.old")
                    BLN_RENOMBRADO = True
                Catch ex As Exception
                End Try
                Try
                    wb = New WebClient
                    wb.DownloadFile(New Uri(url_to_download_from), Application.StartupPath & "\Intacto Red.exe")
                    Dim prozess As Diagnostics.Process = New Diagnostics.Process()
                    prozess.StartInfo.FileName = Application.StartupPath & "\Intacto Red.exe"
                    prozess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    prozess.Start()
                    Me.Dispose()
                    End
                Catch ex As Exception
                    ' If the download or the launch fails after the rename, the partial file is
                    ' removed and the old executable gets its name back.
                    If BLN_RENOMBRADO Then
                        Try
                            If IO.File.Exists(Application.StartupPath & "\Intacto Red.exe") Then IO.File.Delete(Application.StartupPath & "\Intacto Red.exe")
                            My.Computer.FileSystem.RenameFile(Application.StartupPath & "\Intacto Red.old", "Intacto Red.exe")
                        Catch
                        End Try
                    End If
                End Try

            Else
                ' Declining the update ends the program. Startup only continues past this block
                ' when the server version is not higher.
                Me.Dispose()
                End
            End If
        End If

        ' Points the session at the login database and server before the login dialog is shown.
        STR_TOKEN = OBTENER_TOKEN()
        STR_BD = STR_BD_LOGIN
        STR_SERVIDOR = STR_SERVIDOR_LOGIN

        LBL_VERSION.Text = "Version: " & STR_VERSION

        HACER_LOGIN()
    End Sub

    Private Sub FRM_MAIN_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F11
                HACER_LOGIN(False)
            Case Keys.F12
                RawPrinterHelper.OpenCashDrawer(STR_IMPRESORA)
        End Select
    End Sub

    ''' <summary>
    ''' BLN_INICIO is True only on the first call from Load. F11 and the idle timer pass False,
    ''' which clears the logged-in user and first switches back to the login database.
    ''' </summary>
    Private Sub HACER_LOGIN(Optional BLN_INICIO As Boolean = True)
        Dim str_consulta As String = ""

        If LNG_FILTRO(GetSetting("ZALVORIO", "GENERAL", "PASSWORD", "")) = 1 Then
            ' Stops the idle timer so it cannot fire again while the login dialog is open.
            t.Stop()
        End If

        If Not BLN_INICIO Then
            LID_LOGIN = 0
            STR_BD = STR_BD_LOGIN
            STR_SERVIDOR = STR_SERVIDOR_LOGIN
        End If

        FRM_LOGIN.ShowDialog()

        ' A zero ID after the dialog means no one logged in, and the program ends.
        If LID_LOGIN = 0 Then
            Me.Dispose()
            End
        End If

        Dim STR_VERSIONDB As String = STR_SCALAR("SELECT VERSION FROM TBL_VERSION WHERE ID = 1", "", "")
        ' The database update runs only when the version differs and the session has left the
        ' login database.
        If STR_VERSIONDB <> STR_VERSION And STR_BD <> STR_BD_LOGIN Then
            SQL_ACTUALIZAR_BD()
        End If

        ' The current time comes from the session database and the expiry date from the login
        ' database. An empty time is treated as a connection failure. If the time is past the
        ' expiry date, for example 10/02 against an expiry of 01/02, the about form is shown and
        ' the program ends.
        Dim fecha1 As String = STR_SCALAR("SELECT CURRENT_TIMESTAMP FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, "", "")
        Dim fecha2 As String = STR_SCALAR("SELECT FECHA_CADUCIDAD FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)

        If fecha1 = "" Then
            MsgBox("error de conexion con el servidor")
            Me.Dispose()
            End
        Else
            If CDate(fecha1) > CDate(fecha2) Then
                FRM_ACERCADE.ShowDialog()
                Me.Dispose()
                End
            End If
        End If
        str_consulta = "SELECT ID_GRUPO FROM TBL_GRUPOS_USUARIOS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        LID_GRUPO = LNG_SCALAR(str_consulta, "", "")
        ' The three flags are reset first, so a user with no group, or a failed query, keeps all
        ' of them False.
        BLN_REFERENCIAS = False
        BLN_CLIENTES = False
        BLN_DIETARIO = False
        If LID_GRUPO > 0 Then
            str_consulta = "SELECT ISNULL(REFERENCIAS,0) AS REFERENCIAS, ISNULL(CLIENTES,0) AS CLIENTES, ISNULL(DIETARIO,0) AS DIETARIO "
            str_consulta = str_consulta & " FROM TBL_GRUPOS_USUARIOS WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY ID ASC"
            Try
                Dim ws As New ZALVORIO.SoldaVioWs.Services
                ws.Url = STR_SERVIDOR & "/Services.asmx"
                Dim dat1 As DataTable = ws.DB_DATATABLE(str_consulta, STR_TOKEN, STR_BD)
                Dim Lt_Reader As DataTableReader = dat1.CreateDataReader
                ' Each row overwrites the flags, so the last row in ID order decides them. Any
                ' nonzero value becomes True.
                While Lt_Reader.Read = True
                    BLN_REFERENCIAS = LNG_FILTRO(Lt_Reader("REFERENCIAS").ToString)
                    BLN_CLIENTES = LNG_FILTRO(Lt_Reader("CLIENTES").ToString)
                    BLN_DIETARIO = LNG_FILTRO(Lt_Reader("DIETARIO").ToString)
                End While
                Lt_Reader.Close()

                ws.Dispose()
                ws = Nothing
            Catch ex As Exception
                MsgBox("error de conexion con el servidor")
            End Try
        End If

        CARGAR_PANTALLA(FRM_PRINCIPAL, False, False)

        ' On a re-login the main screen's settings are reapplied and its combos, clients, VAT and
        ' families are reloaded on four threads. The threads are started together and are never
        ' waited on.
        If BLN_INICIO = False Then
            FRM_PRINCIPAL.APLICAR_CONFIGURACION_PUNTOS()
            Dim trd As New System.Threading.Thread(AddressOf FRM_PRINCIPAL.CARGAR_COMBOS)
            trd.Start()
            Dim trd1 As New System.Threading.Thread(AddressOf FRM_PRINCIPAL.CARGAR_CLIENTES)
            trd1.Start()
            Dim trd2 As New System.Threading.Thread(AddressOf FRM_PRINCIPAL.RECARGAR_IVA)
            trd2.Start()
            Dim trd3 As New System.Threading.Thread(AddressOf FRM_PRINCIPAL.CARGAR_FAMILIAS)
            trd3.Start()
            FRM_PRINCIPAL.Text = "Pantalla Principal USUARIO: " & STR_USER
        End If

        ' Runs on every login, both at startup and after a re-login.
        Dim trd5 As New System.Threading.Thread(AddressOf CARGAR_INICIO)
        trd5.Start()
        ' Restarts the idle check every second, but only when the PASSWORD setting is 1.
        If LNG_FILTRO(GetSetting("ZALVORIO", "GENERAL", "PASSWORD", "")) = 1 Then
            t.Interval = 1000
            t.Enabled = True
        End If

    End Sub

End Class
