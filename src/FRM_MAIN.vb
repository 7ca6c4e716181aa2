' Partial main form holding Win32 declarations for reading and rewriting a window's extended
' style, plus a timer.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_MAIN
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Declare Auto Function GetWindowLong Lib "User32.Dll" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
    Private Declare Auto Function SetWindowLong Lib "User32.Dll" (ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer

    ''' <summary>
    ''' Selects the extended-style word, in which WS_EX_CLIENTEDGE is a single bit to test or mask.
    ''' </summary>
    Private Const GWL_EXSTYLE As Integer = (-20)
    Private Const WS_EX_CLIENTEDGE As Integer = &H200

    Private t As New Timer

End Class
