' A progress dialog whose bar, label and closing can be driven from any thread: calls from a
' non-UI thread are posted to the UI thread with BeginInvoke, so callers return at once. Its
' window class disables the title-bar close button, and Load fixes the bar's range at 0 to
' SyncProgressBarMax.
Option Explicit On

Imports System.Windows.Forms
Imports System.Threading.Thread

Public Class FRM_ACERCADE_EXPORTAR

    Public Delegate Sub DelegateClose(ByRef dialog As Form)
    Public Delegate Sub DelegateUpdate(ByVal progress As Integer, ByVal text As String)

    Protected Overloads Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Win32 class style that disables the window's close command.
            Const CS_NOCLOSE As Integer = &H200
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub UpdateProgress(ByVal progress As Integer, ByVal text As String)
        If ProgressBar1.InvokeRequired Then
            ' Progress must lie within the bar's range, or setting Value throws, here on the UI
            ' thread.
            ProgressBar1.BeginInvoke(New DelegateUpdate(AddressOf UpdateDelegateImpl), New Object() {progress, text})
        Else
            ProgressBar1.Value = progress
            Label1.Text = text
        End If
    End Sub

    Public Overloads Sub Close()
        If Me.InvokeRequired Then
            ' CloseDelegateImpl receives this form and calls Form.Close on the UI thread.
            Me.BeginInvoke(New DelegateClose(AddressOf CloseDelegateImpl), New Object() {Me})
        Else
            MyBase.Close()
        End If
    End Sub

    Public Sub UpdateDelegateImpl(ByVal progress As Integer, ByVal text As String)
        ProgressBar1.Value = progress
        Label1.Text = text
    End Sub

    Public Sub CloseDelegateImpl(ByRef dialog As Form)
        dialog.Close()
    End Sub

    Private Sub FRM_ACERCADE_EXPORTAR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = SyncProgressBarMax
    End Sub

End Class
