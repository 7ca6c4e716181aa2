Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SoldaVioWs
    
    ''' <summary>
    ''' SOAP proxy for the ServicesSoap binding. Every operation has a blocking form and an
    ''' event-based Async form whose outcome arrives only through the matching Completed event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServicesSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Services
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the callback handed to InvokeAsync for DTT_T1. It stays Nothing until the first
        ''' DTT_T1Async call on this instance. From then on it keeps pointing at
        ''' OnDTT_T1OperationCompleted, so every later call passes the same delegate.
        ''' </summary>
        Private DTT_T1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for PARAM_IVAAsync. It is filled lazily the same way as
        ''' DTT_T1OperationCompleted and is read only by PARAM_IVAAsync.
        ''' </summary>
        Private PARAM_IVAOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for SQL_QUERYAsync. It is set on the first asynchronous SQL_QUERY call
        ''' and reused after that.
        ''' </summary>
        Private SQL_QUERYOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for STR_SCALARAsync, filled on first use.
        ''' </summary>
        Private STR_SCALAROperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for LNG_SCALARAsync, filled on first use.
        ''' </summary>
        Private LNG_SCALAROperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for DBL_SCALARAsync, filled on first use.
        ''' </summary>
        Private DBL_SCALAROperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for DB_DATATABLEAsync, filled on first use.
        ''' </summary>
        Private DB_DATATABLEOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for DB_DATASETAsync, filled on first use.
        ''' </summary>
        Private DB_DATASETOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credential setting should stop following Url changes, either because it
        ''' was assigned directly or because the client started on a non-local URL.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The steps run in a set order: base setup, then the Url from application settings, then
        ''' the credential choice. The last step depends on the URL already being in place, because
        ''' it tests that URL for a local host.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first so the base Url and UseDefaultCredentials exist
            ' before the shadowed properties below read or write them.
            MyBase.New
            ' This goes through the shadowed Url setter, which reads
            ' useDefaultCredentialsSetExplicitly. That field is only assigned below, after this
            ' line has run.
            Me.Url = My.MySettings.Default.Mirotix_Red_localhost_Services
            ' This is true only when the host is localhost and the port is 1024 or higher. For
            ' example, localhost:8080 counts as local. localhost on the default port 80 does not,
            ' so it takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment uses the shadowed property, so for a moment it also sets
                ' useDefaultCredentialsSetExplicitly to True.
                Me.UseDefaultCredentials = true
                ' This must come after the line above, because the shadowed setter marks the value
                ' as explicit. Leaving it False lets a later move of Url to a remote host turn
                ' default credentials off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local URL the credential setting counts as explicit, so later Url
                ' changes never alter it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This is Shadows, not Overrides. Code holding this object as SoapHttpClientProtocol
        ''' reaches the base Url directly and skips the credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' A read has no side effects. Only the setter looks at credentials.
                Return MyBase.Url
            End Get
            Set
                ' The old URL is read before MyBase.Url is replaced. Default credentials are
                ' withdrawn only when moving from a local service to a non-local one and
                ' UseDefaultCredentials was never set explicitly. A value chosen by the caller is
                ' never overridden here.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes through MyBase on purpose. Going through the shadowed
                    ' UseDefaultCredentials would set useDefaultCredentialsSetExplicitly to True,
                    ' and then a later move back to a local URL would be treated as a caller's
                    ' choice. For example, going from localhost:8080 to a remote host turns
                    ' credentials off here, but the flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored only after the check above. If IsLocalFileSystemWebService
                ' throws on value, MyBase.Url keeps its old value. Because AndAlso short-circuits,
                ' value is parsed only when the first two conditions are already true.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property pins the value, so the Url setter leaves it alone.
        ''' Because it shadows rather than overrides, a set made through a SoapHttpClientProtocol
        ''' reference bypasses this tracking.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' This reads straight from the base. Whether the value was pinned is not visible
                ' through this getter.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base value is written first. Any base-class behaviour tied to this flag sees
                ' the new value before it is pinned.
                MyBase.UseDefaultCredentials = value
                ' Once set, the flag is never cleared by any member shown here. After any direct
                ' assignment, no later Url change touches UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from OnDTT_T1OperationCompleted. VB keeps the handler list in the hidden field
        ''' DTT_T1CompletedEvent, which that method checks before raising.
        ''' </summary>
        Public Event DTT_T1Completed As DTT_T1CompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnPARAM_IVAOperationCompleted. Like DTT_T1Completed, it carries only error,
        ''' cancellation and user state.
        ''' </summary>
        Public Event PARAM_IVACompleted As PARAM_IVACompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnSQL_QUERYOperationCompleted with SQL_QUERYCompletedEventArgs, whose Result
        ''' gives the Boolean reply.
        ''' </summary>
        Public Event SQL_QUERYCompleted As SQL_QUERYCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnSTR_SCALAROperationCompleted. The String reply is read through e.Result.
        ''' </summary>
        Public Event STR_SCALARCompleted As STR_SCALARCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnLNG_SCALAROperationCompleted. The Long reply is read through e.Result.
        ''' </summary>
        Public Event LNG_SCALARCompleted As LNG_SCALARCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnDBL_SCALAROperationCompleted. The Double reply is read through e.Result.
        ''' </summary>
        Public Event DBL_SCALARCompleted As DBL_SCALARCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnDB_DATATABLEOperationCompleted. The DataTable reply is read through
        ''' e.Result.
        ''' </summary>
        Public Event DB_DATATABLECompleted As DB_DATATABLECompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnDB_DATASETOperationCompleted. The Byte() reply is read through e.Result.
        ''' </summary>
        Public Event DB_DATASETCompleted As DB_DATASETCompletedEventHandler
        
        ''' <summary>
        ''' The action URI and the namespaces must match the service description. Changing them
        ''' stops the server from dispatching the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DTT_T1", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DTT_T1(ByVal Table1 As DataTable, ByVal TOKEN As String)
            ' Invoke matches this array to the service parameters by position, so it must keep the
            ' signature's order: Table1, then TOKEN.
            Me.Invoke("DTT_T1", New Object() {Table1, TOKEN})
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState. A call started this way cannot be told apart from other
        ''' Nothing-state calls in the Completed handler or in CancelAsync.
        ''' </summary>
        Public Overloads Sub DTT_T1Async(ByVal Table1 As DataTable, ByVal TOKEN As String)
            ' Delegates to the three-argument overload, so the callback caching stays in one
            ' place.
            Me.DTT_T1Async(Table1, TOKEN, Nothing)
        End Sub
        
        Public Overloads Sub DTT_T1Async(ByVal Table1 As DataTable, ByVal TOKEN As String, ByVal userState As Object)
            ' The callback delegate is created on first use and reused for every later DTT_T1Async
            ' call. The other Async methods follow the same pattern.
            If (Me.DTT_T1OperationCompleted Is Nothing) Then
                ' AddressOf binds the delegate to this instance. The completion therefore raises
                ' DTT_T1Completed on the same proxy that started the call.
                Me.DTT_T1OperationCompleted = AddressOf Me.OnDTT_T1OperationCompleted
            End If
            ' InvokeAsync returns without waiting for the reply. The outcome arrives later through
            ' the cached callback, and the argument array uses the same order as the blocking
            ' DTT_T1.
            Me.InvokeAsync("DTT_T1", New Object() {Table1, TOKEN}, Me.DTT_T1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is an Object only because SendOrPostCallback takes one. InvokeAsync hands an
        ''' InvokeCompletedEventArgs here.
        ''' </summary>
        Private Sub OnDTT_T1OperationCompleted(ByVal arg As Object)
            ' With no handler attached the completion is dropped, including any Error, so a failed
            ' DTT_T1Async call goes unnoticed unless a handler is subscribed before the call
            ' starts. Every On...OperationCompleted method behaves this way.
            If (Not (Me.DTT_T1CompletedEvent) Is Nothing) Then
                ' The cast is needed to reach Error, Cancelled and UserState. Results is ignored
                ' because this operation has no reply value.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' DTT_T1 returns no value, so the plain AsyncCompletedEventArgs carries only
                ' Error, Cancelled and UserState.
                RaiseEvent DTT_T1Completed(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' As with DTT_T1, the action URI and namespaces in this attribute have to match the
        ''' service for the call to be dispatched.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PARAM_IVA", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub PARAM_IVA(ByVal STR_VALOR As String, ByVal TOKEN As String)
            ' No reply value is read from Invoke. A failure reaches the caller only as an
            ' exception thrown by Invoke, such as a SoapException for a server fault.
            Me.Invoke("PARAM_IVA", New Object() {STR_VALOR, TOKEN})
        End Sub
        
        ''' <summary>
        ''' Starts PARAM_IVA with a Nothing user state.
        ''' </summary>
        Public Overloads Sub PARAM_IVAAsync(ByVal STR_VALOR As String, ByVal TOKEN As String)
            ' Forwards to the overload that takes userState.
            Me.PARAM_IVAAsync(STR_VALOR, TOKEN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy-callback pattern as DTT_T1Async.
        ''' </summary>
        Public Overloads Sub PARAM_IVAAsync(ByVal STR_VALOR As String, ByVal TOKEN As String, ByVal userState As Object)
            ' The callback is created only when the field is still Nothing, so it is built once
            ' per instance.
            If (Me.PARAM_IVAOperationCompleted Is Nothing) Then
                ' Binds the completion to OnPARAM_IVAOperationCompleted on this instance.
                Me.PARAM_IVAOperationCompleted = AddressOf Me.OnPARAM_IVAOperationCompleted
            End If
            ' The parameters must keep the order STR_VALOR, then TOKEN, as in the blocking call.
            Me.InvokeAsync("PARAM_IVA", New Object() {STR_VALOR, TOKEN}, Me.PARAM_IVAOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the PARAM_IVA request finishes, fails or is cancelled.
        ''' </summary>
        Private Sub OnPARAM_IVAOperationCompleted(ByVal arg As Object)
            ' Skips all work, including the cast, when nobody has subscribed.
            If (Not (Me.PARAM_IVACompletedEvent) Is Nothing) Then
                ' Unpacks the completion state handed over by InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Like DTT_T1, this operation has no reply, so the base AsyncCompletedEventArgs is
                ' enough.
                RaiseEvent PARAM_IVACompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action URI and namespaces here must match the SQL_QUERY entry in the service
        ''' description.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SQL_QUERY", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function [SQL_QUERY](ByVal STR_QUERY As String, ByVal STR_TOKEN As String, ByVal STR_BD As String, ByVal LID_LOGIN As Long) As Boolean
            ' The argument order STR_QUERY, STR_TOKEN, STR_BD, LID_LOGIN must match the service
            ' parameters exactly.
            Dim results() As Object = Me.Invoke("SQL_QUERY", New Object() {STR_QUERY, STR_TOKEN, STR_BD, LID_LOGIN})
            ' results(0) holds the single return value. If it is Nothing, CType gives False
            ' instead of throwing, which cannot be told apart from a reported failure.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts SQL_QUERY with a Nothing user state.
        ''' </summary>
        Public Overloads Sub SQL_QUERYAsync(ByVal STR_QUERY As String, ByVal STR_TOKEN As String, ByVal STR_BD As String, ByVal LID_LOGIN As Long)
            ' Forwards all four arguments unchanged, adding Nothing as userState.
            Me.SQL_QUERYAsync(STR_QUERY, STR_TOKEN, STR_BD, LID_LOGIN, Nothing)
        End Sub
        
        ''' <summary>
        ''' The boolean outcome is read later through SQL_QUERYCompletedEventArgs.Result, not
        ''' returned here.
        ''' </summary>
        Public Overloads Sub SQL_QUERYAsync(ByVal STR_QUERY As String, ByVal STR_TOKEN As String, ByVal STR_BD As String, ByVal LID_LOGIN As Long, ByVal userState As Object)
            ' Lazy creation of the shared completion callback.
            If (Me.SQL_QUERYOperationCompleted Is Nothing) Then
                ' Binds to OnSQL_QUERYOperationCompleted on this proxy.
                Me.SQL_QUERYOperationCompleted = AddressOf Me.OnSQL_QUERYOperationCompleted
            End If
            ' LID_LOGIN is boxed as a Long inside the Object array. The order must match the
            ' blocking SQL_QUERY call.
            Me.InvokeAsync("SQL_QUERY", New Object() {STR_QUERY, STR_TOKEN, STR_BD, LID_LOGIN}, Me.SQL_QUERYOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the raw completion into a typed SQL_QUERYCompleted event.
        ''' </summary>
        Private Sub OnSQL_QUERYOperationCompleted(ByVal arg As Object)
            ' Nothing is built when no handler is attached.
            If (Not (Me.SQL_QUERYCompletedEvent) Is Nothing) Then
                ' The cast reads the result array and error state from the completed call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the whole Results array. The event args read only index 0, and only when
                ' Result is accessed.
                RaiseEvent SQL_QUERYCompleted(Me, New SQL_QUERYCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' STR_SCALAR, LNG_SCALAR, DBL_SCALAR and DB_DATATABLE take the same three strings and
        ''' differ only in the reply type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/STR_SCALAR", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function STR_SCALAR(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String) As String
            ' The three arguments go in the order STR, STR_TOKEN, STR_BD.
            Dim results() As Object = Me.Invoke("STR_SCALAR", New Object() {[STR], STR_TOKEN, STR_BD})
            ' CType on a String passes a null reference through, so a missing reply returns
            ' Nothing, not an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts STR_SCALAR with a Nothing user state.
        ''' </summary>
        Public Overloads Sub STR_SCALARAsync(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String)
            ' Forwards to the four-argument overload.
            Me.STR_SCALARAsync([STR], STR_TOKEN, STR_BD, Nothing)
        End Sub
        
        ''' <summary>
        ''' The reply is delivered later through STR_SCALARCompleted.
        ''' </summary>
        Public Overloads Sub STR_SCALARAsync(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String, ByVal userState As Object)
            ' The callback is created once and then reused.
            If (Me.STR_SCALAROperationCompleted Is Nothing) Then
                ' Binds to OnSTR_SCALAROperationCompleted.
                Me.STR_SCALAROperationCompleted = AddressOf Me.OnSTR_SCALAROperationCompleted
            End If
            ' Keeps the same argument order as the blocking STR_SCALAR.
            Me.InvokeAsync("STR_SCALAR", New Object() {[STR], STR_TOKEN, STR_BD}, Me.STR_SCALAROperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises STR_SCALARCompleted once the request has finished.
        ''' </summary>
        Private Sub OnSTR_SCALAROperationCompleted(ByVal arg As Object)
            ' Completion is dropped when there are no handlers.
            If (Not (Me.STR_SCALARCompletedEvent) Is Nothing) Then
                ' Unpacks results, error and state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String reply stays inside the array until the handler reads e.Result.
                RaiseEvent STR_SCALARCompleted(Me, New STR_SCALARCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameters as STR_SCALAR, but the reply is converted to Long.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LNG_SCALAR", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LNG_SCALAR(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String) As Long
            ' The three arguments go in the order STR, STR_TOKEN, STR_BD.
            Dim results() As Object = Me.Invoke("LNG_SCALAR", New Object() {[STR], STR_TOKEN, STR_BD})
            ' If results(0) is Nothing, CType gives 0, so a missing value looks the same as a real
            ' zero.
            Return CType(results(0),Long)
        End Function
        
        ''' <summary>
        ''' Starts LNG_SCALAR with a Nothing user state.
        ''' </summary>
        Public Overloads Sub LNG_SCALARAsync(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String)
            ' Forwards to the four-argument overload.
            Me.LNG_SCALARAsync([STR], STR_TOKEN, STR_BD, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Long reply arrives later through LNG_SCALARCompleted.
        ''' </summary>
        Public Overloads Sub LNG_SCALARAsync(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String, ByVal userState As Object)
            ' Lazy creation of the cached callback.
            If (Me.LNG_SCALAROperationCompleted Is Nothing) Then
                ' Binds to OnLNG_SCALAROperationCompleted.
                Me.LNG_SCALAROperationCompleted = AddressOf Me.OnLNG_SCALAROperationCompleted
            End If
            ' Keeps the same argument order as the blocking call.
            Me.InvokeAsync("LNG_SCALAR", New Object() {[STR], STR_TOKEN, STR_BD}, Me.LNG_SCALAROperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises LNG_SCALARCompleted once the request finishes.
        ''' </summary>
        Private Sub OnLNG_SCALAROperationCompleted(ByVal arg As Object)
            ' Completion is dropped when there are no handlers.
            If (Not (Me.LNG_SCALARCompletedEvent) Is Nothing) Then
                ' Unpacks results, error and state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The conversion to Long happens only when e.Result is read.
                RaiseEvent LNG_SCALARCompleted(Me, New LNG_SCALARCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameters as STR_SCALAR, with the reply converted to Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DBL_SCALAR", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DBL_SCALAR(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String) As Double
            ' The three arguments go in the order STR, STR_TOKEN, STR_BD.
            Dim results() As Object = Me.Invoke("DBL_SCALAR", New Object() {[STR], STR_TOKEN, STR_BD})
            ' If results(0) is Nothing, CType gives 0.0. That cannot be told apart from a real
            ' zero reply.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Starts DBL_SCALAR with a Nothing user state.
        ''' </summary>
        Public Overloads Sub DBL_SCALARAsync(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String)
            ' Forwards to the four-argument overload.
            Me.DBL_SCALARAsync([STR], STR_TOKEN, STR_BD, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Double reply arrives later through DBL_SCALARCompleted.
        ''' </summary>
        Public Overloads Sub DBL_SCALARAsync(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String, ByVal userState As Object)
            ' Lazy creation of the cached callback.
            If (Me.DBL_SCALAROperationCompleted Is Nothing) Then
                ' Binds to OnDBL_SCALAROperationCompleted.
                Me.DBL_SCALAROperationCompleted = AddressOf Me.OnDBL_SCALAROperationCompleted
            End If
            ' Keeps the same argument order as the blocking call.
            Me.InvokeAsync("DBL_SCALAR", New Object() {[STR], STR_TOKEN, STR_BD}, Me.DBL_SCALAROperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises DBL_SCALARCompleted once the request finishes.
        ''' </summary>
        Private Sub OnDBL_SCALAROperationCompleted(ByVal arg As Object)
            ' Completion is dropped when there are no handlers.
            If (Not (Me.DBL_SCALARCompletedEvent) Is Nothing) Then
                ' Unpacks results, error and state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The conversion to Double happens only when e.Result is read.
                RaiseEvent DBL_SCALARCompleted(Me, New DBL_SCALARCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameters as STR_SCALAR, but the reply is deserialized into a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DB_DATATABLE", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DB_DATATABLE(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String) As DataTable
            ' The three arguments go in the order STR, STR_TOKEN, STR_BD.
            Dim results() As Object = Me.Invoke("DB_DATATABLE", New Object() {[STR], STR_TOKEN, STR_BD})
            ' CType passes a null reference through unchanged, so this can return Nothing. Check
            ' for that before reading rows.
            Return CType(results(0),DataTable)
        End Function
        
        ''' <summary>
        ''' Starts DB_DATATABLE with a Nothing user state.
        ''' </summary>
        Public Overloads Sub DB_DATATABLEAsync(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String)
            ' Forwards to the four-argument overload.
            Me.DB_DATATABLEAsync([STR], STR_TOKEN, STR_BD, Nothing)
        End Sub
        
        ''' <summary>
        ''' The table arrives later through DB_DATATABLECompleted.
        ''' </summary>
        Public Overloads Sub DB_DATATABLEAsync(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String, ByVal userState As Object)
            ' Lazy creation of the cached callback.
            If (Me.DB_DATATABLEOperationCompleted Is Nothing) Then
                ' Binds to OnDB_DATATABLEOperationCompleted.
                Me.DB_DATATABLEOperationCompleted = AddressOf Me.OnDB_DATATABLEOperationCompleted
            End If
            ' Keeps the same argument order as the blocking call.
            Me.InvokeAsync("DB_DATATABLE", New Object() {[STR], STR_TOKEN, STR_BD}, Me.DB_DATATABLEOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises DB_DATATABLECompleted once the request finishes.
        ''' </summary>
        Private Sub OnDB_DATATABLEOperationCompleted(ByVal arg As Object)
            ' Completion is dropped when there are no handlers.
            If (Not (Me.DB_DATATABLECompletedEvent) Is Nothing) Then
                ' Unpacks results, error and state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' e.Result may be Nothing, just as with the blocking DB_DATATABLE.
                RaiseEvent DB_DATATABLECompleted(Me, New DB_DATATABLECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The XmlElementAttribute on the return type makes the reply travel as base64 text. It is
        ''' decoded back into a Byte() on receipt.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DB_DATASET", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DB_DATASET(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The three arguments go in the order STR, STR_TOKEN, STR_BD.
            Dim results() As Object = Me.Invoke("DB_DATASET", New Object() {[STR], STR_TOKEN, STR_BD})
            ' A missing reply passes through CType as Nothing, not as an empty array.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Starts DB_DATASET with a Nothing user state.
        ''' </summary>
        Public Overloads Sub DB_DATASETAsync(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String)
            ' Forwards to the four-argument overload.
            Me.DB_DATASETAsync([STR], STR_TOKEN, STR_BD, Nothing)
        End Sub
        
        ''' <summary>
        ''' The byte array arrives later through DB_DATASETCompleted.
        ''' </summary>
        Public Overloads Sub DB_DATASETAsync(ByVal [STR] As String, ByVal STR_TOKEN As String, ByVal STR_BD As String, ByVal userState As Object)
            ' Lazy creation of the cached callback.
            If (Me.DB_DATASETOperationCompleted Is Nothing) Then
                ' Binds to OnDB_DATASETOperationCompleted.
                Me.DB_DATASETOperationCompleted = AddressOf Me.OnDB_DATASETOperationCompleted
            End If
            ' Keeps the same argument order as the blocking call.
            Me.InvokeAsync("DB_DATASET", New Object() {[STR], STR_TOKEN, STR_BD}, Me.DB_DATASETOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises DB_DATASETCompleted once the request finishes.
        ''' </summary>
        Private Sub OnDB_DATASETOperationCompleted(ByVal arg As Object)
            ' Completion is dropped when there are no handlers.
            If (Not (Me.DB_DATASETCompletedEvent) Is Nothing) Then
                ' Unpacks results, error and state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The byte array stays in the results array until e.Result is read.
                RaiseEvent DB_DATASETCompleted(Me, New DB_DATASETCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' To cancel a single pending call, start it with its own userState object and pass that
        ''' same object here.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' A cancelled call still completes. Its Completed event reports Cancelled as True, and
            ' reading Result then throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Used by both the constructor and the Url setter. It decides whether default credentials
        ''' follow a URL change.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Without this early return, a Nothing URL would reach New Uri below and throw.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' An absent URL counts as non-local.
                Return false
            End If
            ' A relative or malformed string makes this constructor throw. When called from the
            ' Url setter, that exception leaves the old URL in place.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both parts must hold. The host match ignores case, so LOCALHOST matches too. A
            ' loopback address written as digits does not match, and neither does localhost on
            ' port 80 or 443.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' For example, localhost at port 5000 returns True here.
                Return true
            End If
            ' Every other host, or any port below 1024, counts as non-local.
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Wraps the raw results array from an asynchronous SQL_QUERY call, of which only the first
    ''' element is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SQL_QUERYCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw array taken from InvokeCompletedEventArgs.Results. Only index 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only this assembly builds these args. OnSQL_QUERYOperationCompleted is the
        ''' one caller shown.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores the error, the cancellation flag and the user state that
            ' RaiseExceptionIfNecessary checks.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array without converting it. The conversion to Boolean is deferred until
            ' Result is read.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this can throw. Handlers should test e.Error and e.Cancelled first.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                ' RaiseExceptionIfNecessary throws when the call failed or was cancelled, so check
                ' Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps the raw results array from an asynchronous STR_SCALAR call. Result reads the first
    ''' element and may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class STR_SCALARCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results for STR_SCALAR. Only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built only by OnSTR_SCALAROperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the error, cancellation and state for later checks.
            MyBase.New(exception, cancelled, userState)
            ' The String conversion is deferred until Result is read.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this throws if the call failed or was cancelled.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' When Error is set, this throws a TargetInvocationException wrapping it. When
                ' Cancelled is set, it throws an InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' A missing reply returns Nothing, not an empty string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for DTT_T1Completed. It uses the base args because DTT_T1 has no reply value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub DTT_T1CompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for PARAM_IVACompleted, which also has no reply value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub PARAM_IVACompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for SQL_QUERYCompleted. It receives the Boolean reply through e.Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub SQL_QUERYCompletedEventHandler(ByVal sender As Object, ByVal e As SQL_QUERYCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for STR_SCALARCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub STR_SCALARCompletedEventHandler(ByVal sender As Object, ByVal e As STR_SCALARCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for LNG_SCALARCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub LNG_SCALARCompletedEventHandler(ByVal sender As Object, ByVal e As LNG_SCALARCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for DBL_SCALARCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub DBL_SCALARCompletedEventHandler(ByVal sender As Object, ByVal e As DBL_SCALARCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for DB_DATATABLECompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub DB_DATATABLECompletedEventHandler(ByVal sender As Object, ByVal e As DB_DATATABLECompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for DB_DATASETCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0")>  _
    Public Delegate Sub DB_DATASETCompletedEventHandler(ByVal sender As Object, ByVal e As DB_DATASETCompletedEventArgs)
    
    ''' <summary>
    ''' Wraps the raw results of an asynchronous LNG_SCALAR call. Because of DebuggerStepThrough,
    ''' the debugger steps over its members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LNG_SCALARCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results for LNG_SCALAR. Only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built only by OnLNG_SCALAROperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the error, cancellation and state for later checks.
            MyBase.New(exception, cancelled, userState)
            ' The Long conversion is deferred until Result is read.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this throws if the call failed or was cancelled.
        ''' </summary>
        Public ReadOnly Property Result() As Long
            Get
                ' Any failure is rethrown here before the array is touched.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element converts to 0, the same as the blocking LNG_SCALAR.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps the raw results of an asynchronous DBL_SCALAR call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DBL_SCALARCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results for DBL_SCALAR. Only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built only by OnDBL_SCALAROperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the error, cancellation and state for later checks.
            MyBase.New(exception, cancelled, userState)
            ' The Double conversion is deferred until Result is read.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this throws if the call failed or was cancelled.
        ''' </summary>
        Public ReadOnly Property Result() As Double
            Get
                ' Any failure is rethrown here before the array is touched.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element converts to 0.0.
                Return CType(Me.results(0),Double)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps the raw results of an asynchronous DB_DATATABLE call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DB_DATATABLECompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results for DB_DATATABLE. Only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built only by OnDB_DATATABLEOperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the error, cancellation and state for later checks.
            MyBase.New(exception, cancelled, userState)
            ' The array is kept unconverted until Result is read.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this throws if the call failed or was cancelled, and it may return Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' Any failure is rethrown here before the array is touched.
                Me.RaiseExceptionIfNecessary
                ' CType passes a null reference through, so callers must check for Nothing before
                ' reading rows.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps the raw results of an asynchronous DB_DATASET call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DB_DATASETCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results for DB_DATASET. Only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built only by OnDB_DATASETOperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the error, cancellation and state for later checks.
            MyBase.New(exception, cancelled, userState)
            ' The array is kept unconverted until Result is read.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this throws if the call failed or was cancelled. The bytes arrive already
        ''' decoded from base64.
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Any failure is rethrown here before the array is touched.
                Me.RaiseExceptionIfNecessary
                ' A missing reply comes back as Nothing, not as an empty array.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
End Namespace
