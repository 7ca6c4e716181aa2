' Runs the program's forms on one UI thread for the tests, and answers the dialogs they open
' as a user would: a handler registered with OnShown is called once the form of that type is
' shown; OnMessage answers message boxes.
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Ui
    Private ReadOnly Queue As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private UiThread As Thread
    Private ReadOnly Handlers As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private MessageHandler As Func(Of String, DialogResult)
    Public ReadOnly Messages As New List(Of String)
    Private Poll As System.Windows.Forms.Timer
    Private ReadOnly Seen As New HashSet(Of Form)

    ''' <summary>Runs the action on the UI thread and waits for it, rethrowing what it throws.</summary>
    Public Sub Run(action As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(AddressOf UiLoop)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
        End If
        Dim done As New ManualResetEventSlim(False)
        Dim failure As Exception = Nothing
        Queue.Add(Sub()
                      Try
                          action()
                      Catch ex As Exception
                          failure = ex
                      Finally
                          done.Set()
                      End Try
                  End Sub)
        If Not done.Wait(TimeSpan.FromSeconds(120)) Then
            ' A form left open blocks the UI thread: close every form so the next test can run
            Abandon = True
            done.Wait(TimeSpan.FromSeconds(20))
            Abandon = False
            Handlers.Clear() : MessageHandler = Nothing
            Throw New TimeoutException("UI action timed out")
        End If
        Handlers.Clear() : MessageHandler = Nothing
        If failure IsNot Nothing Then Throw New Exception("UI action failed: " & failure.Message, failure)
    End Sub

    ''' <summary>When a form of type T is shown during the next Run, calls handler with it once.</summary>
    Public Sub OnShown(Of T As Form)(handler As Action(Of T))
        SyncLock Handlers
            Handlers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) handler(DirectCast(f, T))))
        End SyncLock
    End Sub

    ''' <summary>Answers every message box of the next Run: gets its text, returns the button to press.</summary>
    Public Sub OnMessage(handler As Func(Of String, DialogResult))
        MessageHandler = handler
    End Sub

    Private Sub UiLoop()
        Poll = New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Poll.Tick, AddressOf Tick
        Poll.Start()
        While True
            Dim work As Action = Nothing
            If Queue.TryTake(work, 20) Then
                work()
            End If
            Application.DoEvents()
        End While
    End Sub

    Private Abandon As Boolean

    Private Sub Tick(sender As Object, e As EventArgs)
        If Abandon Then
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Dispose()
            Next
            Return
        End If
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Seen.Contains(f) Then Continue For
            If f.GetType().FullName.Contains("MessageBox") Then
                Seen.Add(f)
                ' Mono's message box keeps its text in a private field
                Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim text = If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
                Messages.Add(text)
                Dim answer = If(MessageHandler Is Nothing, DialogResult.OK, MessageHandler(text))
                f.DialogResult = answer
                f.Close()
                Continue For
            End If
            Dim handler As Action(Of Form) = Nothing
            SyncLock Handlers
                Dim i = Handlers.FindIndex(Function(h) h.Key.IsInstanceOfType(f))
                If i >= 0 Then handler = Handlers(i).Value : Handlers.RemoveAt(i)
            End SyncLock
            If handler IsNot Nothing Then
                Seen.Add(f)
                ' a form shown again once hidden (a default instance's ShowDialog) is a new showing
                Dim hidden As EventHandler = Nothing
                hidden = Sub()
                             If f.Visible Then Return
                             Seen.Remove(f)
                             RemoveHandler f.VisibleChanged, hidden
                         End Sub
                AddHandler f.VisibleChanged, hidden
                ' Run from the form's own message loop, not inside this tick: Mono fires no tick
                ' while a tick runs, so a message box the handler opens is answered only this way.
                f.BeginInvoke(Sub() handler(f))
            End If
        Next
        Seen.RemoveWhere(Function(f) f.IsDisposed)
    End Sub
End Module
