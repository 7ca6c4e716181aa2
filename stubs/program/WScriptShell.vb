' Stand-in for the Windows Script Host object "WScript.Shell" that FRM_MAIN.LOGIN.vb (CreateShortCut) makes through
' CreateObject. There is no COM here: only CreateShortcut and the members of the shortcut that the program sets.
' Save writes the shortcut as a desktop entry (text) at the path asked for.
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell

    Public Function CreateShortcut(ByVal FileName As String) As WshShortcut
        Return New WshShortcut With {.FullName = FileName}
    End Function

End Class

Public Class WshShortcut

    Public Property FullName As String
    Public Property TargetPath As String = ""
    Public Property Arguments As String = ""
    Public Property WorkingDirectory As String = ""
    Public Property Description As String = ""
    Public Property IconLocation As String = ""
    Public Property WindowStyle As Integer = 1

    Public Sub Save()
        IO.File.WriteAllText(FullName, "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & _
            "Name=" & Description & vbLf & _
            "Exec=""" & TargetPath & """ " & Arguments & vbLf & _
            "Path=" & WorkingDirectory & vbLf & _
            "Icon=" & IconLocation.Split(","c)(0) & vbLf)
    End Sub

End Class
