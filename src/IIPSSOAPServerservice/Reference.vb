' Calls a SOAP server over HTTP with RPC-encoded messages to open a session, manage its filter
' list of SenderID/Message pairs, and fetch the session's messages. StartSession returns the
' session ID string that every other operation takes. Each operation has a blocking method that
' passes its arguments to Invoke and casts the first result. It also has asynchronous overloads
' that hand the same arguments to InvokeAsync with a cached callback, which raises a typed
' completion event. The constructor reads the URL from the application's settings, and a shared
' flag decides whether later Url changes may switch default credentials off.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace IIPSSOAPServerservice
    
    ''' <summary>
    ''' The SoapInclude entries register both data classes with the SOAP-encoded serializer, so they
    ''' can be read inside returned arrays; the binding name and namespace label the binding this
    ''' client targets.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="IIPSSOAPServerbinding", [Namespace]:="http://localhost/"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(TIPSMessage)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(TIPSMessageFilter))>  _
    Public Class IIPSSOAPServerservice
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks passed to InvokeAsync. Each is created on the first asynchronous
        ''' call of its operation and reused after that, so later calls build no new delegate.
        ''' </summary>
        Private IsSessionValidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StartSessionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddSessionFilterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RemoveSessionFilterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ClearSessionFilterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSessionFilterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSessionMessagesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials, or when the constructor's URL is not
        ''' local. While it is False, moving Url from a local service to a non-local one turns
        ''' default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below. The flag is still False at
            ' this point, so that setter can only clear credentials if the base URL was already a
            ' local one.
            Me.Url = Global.FritzFonCtl.My.MySettings.Default.FritzFonCtl_IIPSSOAPServerservice_IIPSSOAPServerservice
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' A localhost URL on port 1024 or above gets the process's default credentials
                ' switched on.
                Me.UseDefaultCredentials = true
                ' This reset must follow the assignment above, because the shadowed setter just
                ' marked the choice as explicit. If the order were swapped, later Url changes
                ' would keep the credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other URL counts as an explicit choice, so later Url changes never touch the
                ' credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that a URL change can undo credentials that were switched on
        ''' automatically, but not credentials a caller chose.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old URL was local, the credentials were not
                ' chosen by a caller, and the new URL is not local. Example: the constructor
                ' picked localhost on port 8080, then the caller assigns a remote host, so the
                ' credentials go off. Assigning another localhost URL on port 9000 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly, so the explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored after the credential check, because the check reads the
                ' old value from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any write here, even of the current value, marks the choice as explicit, and after that
        ''' Url never changes it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised from the completion callback of its operation. A handler must check
        ''' e.Error and e.Cancelled before reading e.Result, which throws otherwise.
        ''' </summary>
        Public Event IsSessionValidCompleted As IsSessionValidCompletedEventHandler
        
        Public Event StartSessionCompleted As StartSessionCompletedEventHandler
        
        Public Event AddSessionFilterCompleted As AddSessionFilterCompletedEventHandler
        
        Public Event RemoveSessionFilterCompleted As RemoveSessionFilterCompletedEventHandler
        
        Public Event ClearSessionFilterCompleted As ClearSessionFilterCompletedEventHandler
        
        Public Event GetSessionFilterCompleted As GetSessionFilterCompletedEventHandler
        
        Public Event GetSessionMessagesCompleted As GetSessionMessagesCompletedEventHandler
        
        ''' <summary>
        ''' The SOAPAction and namespaces must match the server's. Invoke finds this method's
        ''' serialization metadata by the name string it receives, so that string and the method
        ''' name must stay identical.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSSOAPServer#IsSessionValid", RequestNamespace:="urn:UIPSTypes-IIPSSOAPServer", ResponseNamespace:="urn:UIPSTypes-IIPSSOAPServer")>  _
        Public Function IsSessionValid(ByVal SessionID As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Boolean
            ' Invoke blocks until the reply arrives and returns the reply's parts in order;
            ' element 0 is the part named return. A SOAP fault surfaces here as an exception.
            Dim results() As Object = Me.Invoke("IsSessionValid", New Object() {SessionID})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the completion event carries no caller token.
        ''' </summary>
        Public Overloads Sub IsSessionValidAsync(ByVal SessionID As String)
            Me.IsSessionValidAsync(SessionID, Nothing)
        End Sub
        
        Public Overloads Sub IsSessionValidAsync(ByVal SessionID As String, ByVal userState As Object)
            ' The callback is created once and bound to this instance; every later call of this
            ' operation reuses it.
            If (Me.IsSessionValidOperationCompleted Is Nothing) Then
                Me.IsSessionValidOperationCompleted = AddressOf Me.OnIsSessionValidOperationCompleted
            End If
            ' Returns at once. The callback later receives an InvokeCompletedEventArgs that holds
            ' Results, Error, Cancelled and the same userState.
            Me.InvokeAsync("IsSessionValid", New Object() {SessionID}, Me.IsSessionValidOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' IsSessionValidCompletedEvent is the backing field Visual Basic creates for the event.
        ''' Testing it skips building event arguments when no handler is attached.
        ''' </summary>
        Private Sub OnIsSessionValidOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsSessionValidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results may be Nothing when the call failed. The event args delay the cast until
                ' Result is read, which happens after their own error check.
                RaiseEvent IsSessionValidCompleted(Me, New IsSessionValidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Opens a session and returns its ID string. FilterType is sent with the request and sets
        ''' how the session's filter list applies.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSSOAPServer#StartSession", RequestNamespace:="urn:UIPSTypes-IIPSSOAPServer", ResponseNamespace:="urn:UIPSTypes-IIPSSOAPServer")>  _
        Public Function StartSession(ByVal FilterType As TIPSFilterType) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The enum is serialized by member name in the request.
            Dim results() As Object = Me.Invoke("StartSession", New Object() {FilterType})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub StartSessionAsync(ByVal FilterType As TIPSFilterType)
            Me.StartSessionAsync(FilterType, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback and InvokeAsync pattern as IsSessionValidAsync, with FilterType as
        ''' the single argument.
        ''' </summary>
        Public Overloads Sub StartSessionAsync(ByVal FilterType As TIPSFilterType, ByVal userState As Object)
            If (Me.StartSessionOperationCompleted Is Nothing) Then
                Me.StartSessionOperationCompleted = AddressOf Me.OnStartSessionOperationCompleted
            End If
            Me.InvokeAsync("StartSession", New Object() {FilterType}, Me.StartSessionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises StartSessionCompleted only when a handler is attached; e.Result is the session ID
        ''' string.
        ''' </summary>
        Private Sub OnStartSessionOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartSessionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StartSessionCompleted(Me, New StartSessionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds one SenderID/Message pair to the filter list of the given session. Because there is
        ''' no return value, the array from Invoke is discarded.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSSOAPServer#AddSessionFilter", RequestNamespace:="urn:UIPSTypes-IIPSSOAPServer", ResponseNamespace:="urn:UIPSTypes-IIPSSOAPServer")>  _
        Public Sub AddSessionFilter(ByVal SessionID As String, ByVal SenderID As Integer, ByVal Message As Integer)
            Me.Invoke("AddSessionFilter", New Object() {SessionID, SenderID, Message})
        End Sub
        
        Public Overloads Sub AddSessionFilterAsync(ByVal SessionID As String, ByVal SenderID As Integer, ByVal Message As Integer)
            Me.AddSessionFilterAsync(SessionID, SenderID, Message, Nothing)
        End Sub
        
        ''' <summary>
        ''' The argument order must match the remote signature: SessionID, SenderID, then Message.
        ''' </summary>
        Public Overloads Sub AddSessionFilterAsync(ByVal SessionID As String, ByVal SenderID As Integer, ByVal Message As Integer, ByVal userState As Object)
            If (Me.AddSessionFilterOperationCompleted Is Nothing) Then
                Me.AddSessionFilterOperationCompleted = AddressOf Me.OnAddSessionFilterOperationCompleted
            End If
            Me.InvokeAsync("AddSessionFilter", New Object() {SessionID, SenderID, Message}, Me.AddSessionFilterOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddSessionFilterOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddSessionFilterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no result to carry, the plain AsyncCompletedEventArgs is used, and a
                ' handler sees only Error, Cancelled and UserState.
                RaiseEvent AddSessionFilterCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same SessionID/SenderID/Message triple as AddSessionFilter, and sends it as
        ''' RemoveSessionFilter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSSOAPServer#RemoveSessionFilter", RequestNamespace:="urn:UIPSTypes-IIPSSOAPServer", ResponseNamespace:="urn:UIPSTypes-IIPSSOAPServer")>  _
        Public Sub RemoveSessionFilter(ByVal SessionID As String, ByVal SenderID As Integer, ByVal Message As Integer)
            Me.Invoke("RemoveSessionFilter", New Object() {SessionID, SenderID, Message})
        End Sub
        
        Public Overloads Sub RemoveSessionFilterAsync(ByVal SessionID As String, ByVal SenderID As Integer, ByVal Message As Integer)
            Me.RemoveSessionFilterAsync(SessionID, SenderID, Message, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern as AddSessionFilterAsync; the three arguments are passed in the same order
        ''' as the blocking call.
        ''' </summary>
        Public Overloads Sub RemoveSessionFilterAsync(ByVal SessionID As String, ByVal SenderID As Integer, ByVal Message As Integer, ByVal userState As Object)
            If (Me.RemoveSessionFilterOperationCompleted Is Nothing) Then
                Me.RemoveSessionFilterOperationCompleted = AddressOf Me.OnRemoveSessionFilterOperationCompleted
            End If
            Me.InvokeAsync("RemoveSessionFilter", New Object() {SessionID, SenderID, Message}, Me.RemoveSessionFilterOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveSessionFilterOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveSessionFilterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with AddSessionFilter, completion reports only error, cancellation and user
                ' state.
                RaiseEvent RemoveSessionFilterCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only the session ID; unlike RemoveSessionFilter, it names no individual pair.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSSOAPServer#ClearSessionFilter", RequestNamespace:="urn:UIPSTypes-IIPSSOAPServer", ResponseNamespace:="urn:UIPSTypes-IIPSSOAPServer")>  _
        Public Sub ClearSessionFilter(ByVal SessionID As String)
            Me.Invoke("ClearSessionFilter", New Object() {SessionID})
        End Sub
        
        Public Overloads Sub ClearSessionFilterAsync(ByVal SessionID As String)
            Me.ClearSessionFilterAsync(SessionID, Nothing)
        End Sub
        
        Public Overloads Sub ClearSessionFilterAsync(ByVal SessionID As String, ByVal userState As Object)
            If (Me.ClearSessionFilterOperationCompleted Is Nothing) Then
                Me.ClearSessionFilterOperationCompleted = AddressOf Me.OnClearSessionFilterOperationCompleted
            End If
            Me.InvokeAsync("ClearSessionFilter", New Object() {SessionID}, Me.ClearSessionFilterOperationCompleted, userState)
        End Sub
        
        Private Sub OnClearSessionFilterOperationCompleted(ByVal arg As Object)
            If (Not (Me.ClearSessionFilterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A plain AsyncCompletedEventArgs again, because the operation returns nothing.
                RaiseEvent ClearSessionFilterCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the session's filter list as TIPSMessageFilter objects, the pair type that
        ''' AddSessionFilter takes as separate arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSSOAPServer#GetSessionFilter", RequestNamespace:="urn:UIPSTypes-IIPSSOAPServer", ResponseNamespace:="urn:UIPSTypes-IIPSSOAPServer")>  _
        Public Function GetSessionFilter(ByVal SessionID As String) As <System.Xml.Serialization.SoapElementAttribute("return")> TIPSMessageFilter()
            Dim results() As Object = Me.Invoke("GetSessionFilter", New Object() {SessionID})
            ' The cast requires the reply to deserialize as a TIPSMessageFilter array. If the
            ' reply has no return value, Nothing comes back instead of an empty array.
            Return CType(results(0),TIPSMessageFilter())
        End Function
        
        Public Overloads Sub GetSessionFilterAsync(ByVal SessionID As String)
            Me.GetSessionFilterAsync(SessionID, Nothing)
        End Sub
        
        Public Overloads Sub GetSessionFilterAsync(ByVal SessionID As String, ByVal userState As Object)
            If (Me.GetSessionFilterOperationCompleted Is Nothing) Then
                Me.GetSessionFilterOperationCompleted = AddressOf Me.OnGetSessionFilterOperationCompleted
            End If
            Me.InvokeAsync("GetSessionFilter", New Object() {SessionID}, Me.GetSessionFilterOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSessionFilterOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSessionFilterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' e.Result gives the same array the blocking call returns, cast only when it is
                ' read.
                RaiseEvent GetSessionFilterCompleted(Me, New GetSessionFilterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the session's messages as TIPSMessage objects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSSOAPServer#GetSessionMessages", RequestNamespace:="urn:UIPSTypes-IIPSSOAPServer", ResponseNamespace:="urn:UIPSTypes-IIPSSOAPServer")>  _
        Public Function GetSessionMessages(ByVal SessionID As String) As <System.Xml.Serialization.SoapElementAttribute("return")> TIPSMessage()
            Dim results() As Object = Me.Invoke("GetSessionMessages", New Object() {SessionID})
            ' As with GetSessionFilter, a reply without a value yields Nothing, so callers should
            ' test for it before looping.
            Return CType(results(0),TIPSMessage())
        End Function
        
        Public Overloads Sub GetSessionMessagesAsync(ByVal SessionID As String)
            Me.GetSessionMessagesAsync(SessionID, Nothing)
        End Sub
        
        Public Overloads Sub GetSessionMessagesAsync(ByVal SessionID As String, ByVal userState As Object)
            If (Me.GetSessionMessagesOperationCompleted Is Nothing) Then
                Me.GetSessionMessagesOperationCompleted = AddressOf Me.OnGetSessionMessagesOperationCompleted
            End If
            Me.InvokeAsync("GetSessionMessages", New Object() {SessionID}, Me.GetSessionMessagesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSessionMessagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSessionMessagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' e.Result gives the TIPSMessage array once the error and cancellation checks have
                ' passed.
                RaiseEvent GetSessionMessagesCompleted(Me, New GetSessionMessagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Makes the base class's protected CancelAsync public. It cancels the pending call started
        ''' with the same userState object, and that call's completion event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False. New Uri below throws UriFormatException for a relative or
            ' malformed string, and that exception propagates to the constructor or the Url
            ' setter.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' One filter entry, the SenderID/Message pair returned in the array from GetSessionFilter; it
    ''' is serialized in the urn:UIPSTypes namespace.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:UIPSTypes")>  _
    Public Class TIPSMessageFilter
        
        Private senderIDField As Integer
        
        Private messageField As Integer
        
        Public Property SenderID() As Integer
            Get
                Return Me.senderIDField
            End Get
            Set
                Me.senderIDField = value
            End Set
        End Property
        
        Public Property Message() As Integer
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of the array from GetSessionMessages: a timestamp, the sender, a message code, and
    ''' a payload of any type.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:UIPSTypes")>  _
    Public Class TIPSMessage
        
        Private timeStampField As Date
        
        ''' <summary>
        ''' Unsigned 16-bit, so it holds values from 0 to 65535.
        ''' </summary>
        Private senderIDField As UInt16
        
        Private messageField As Integer
        
        ''' <summary>
        ''' Typed as Object, so it holds whatever value the reply carried; callers must test its
        ''' runtime type before they use it.
        ''' </summary>
        Private dataField As Object
        
        Public Property TimeStamp() As Date
            Get
                Return Me.timeStampField
            End Get
            Set
                Me.timeStampField = value
            End Set
        End Property
        
        Public Property SenderID() As UInt16
            Get
                Return Me.senderIDField
            End Get
            Set
                Me.senderIDField = value
            End Set
        End Property
        
        Public Property Message() As Integer
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        Public Property Data() As Object
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Keeps the raw Results array from the completion callback and casts element 0 to Boolean only
    ''' when Result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsSessionValidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws if the call failed or was cancelled, so the cast below runs only on a
                ' completed reply.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the session ID produced by StartSessionAsync, cast from Results when it is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StartSessionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' The same guard as in IsSessionValidCompletedEventArgs: an error or cancellation
                ' throws before any cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the filter array from GetSessionFilterAsync, stored uncast until Result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSessionFilterCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TIPSMessageFilter()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TIPSMessageFilter())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the message array from GetSessionMessagesAsync, stored uncast until Result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSessionMessagesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TIPSMessage()
            Get
                ' Reading Result after a failed call throws instead of returning Nothing, so a
                ' handler cannot mistake a failure for an empty list.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TIPSMessage())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' How a session's filter list works: an exclude filter passes every message but those listed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:UIPSTypes")>  _
    Public Enum TIPSFilterType
        
        ''' <summary>
        ''' The members take the default values 0 and 1, but the request carries the member name, so
        ''' renaming a member changes what the server receives.
        ''' </summary>
        ftIncludeFilter
        
        ftExcludeFilter
    End Enum
    
    ''' <summary>
    ''' Handler signatures for the seven completion events; the sender argument is the client
    ''' instance that raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub IsSessionValidCompletedEventHandler(ByVal sender As Object, ByVal e As IsSessionValidCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub StartSessionCompletedEventHandler(ByVal sender As Object, ByVal e As StartSessionCompletedEventArgs)
    
    ''' <summary>
    ''' The three operations that return nothing use the plain AsyncCompletedEventArgs in their
    ''' handler signature.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub AddSessionFilterCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub RemoveSessionFilterCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub ClearSessionFilterCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetSessionFilterCompletedEventHandler(ByVal sender As Object, ByVal e As GetSessionFilterCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetSessionMessagesCompletedEventHandler(ByVal sender As Object, ByVal e As GetSessionMessagesCompletedEventArgs)
    
End Namespace
