Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace IIPSVariableManagerservice
    
    ''' <summary>
    ''' Client for the server's variable manager over RPC-style SOAP on HTTP. Each operation has a
    ''' blocking method, two ...Async overloads and a ...Completed event. SoapInclude registers
    ''' TIPSValueAssociation with the encoded serializer so that type is recognised when arrays of
    ''' it are written or read. DebuggerStepThrough makes the debugger step over these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="IIPSVariableManagerbinding", [Namespace]:="http://localhost/"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(TIPSValueAssociation)),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class IIPSVariableManagerservice
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion callback per operation. Each starts as Nothing, is created on the first
        ''' async call of that operation, and is then reused by every later call of it.
        ''' </summary>
        Private CreateVariableOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateVariableExOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteVariableOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReadVariableBooleanOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WriteVariableBooleanOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReadVariableIntegerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WriteVariableIntegerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReadVariableFloatOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WriteVariableFloatOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReadVariableStringOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WriteVariableStringOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReadVariableStringExOperationCompleted As System.Threading.SendOrPostCallback
        
        Private WriteVariableStringExOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariableIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VariableExistsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckVariableOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariableOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariablesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariableListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariableIDByNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetVariableCustomProfileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetVariableCustomActionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateVariableProfileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteVariableProfileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetVariableProfileTextOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetVariableProfileValuesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetVariableProfileDigitsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetVariableProfileAssociationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetVariableProfileAssociationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetVariableProfileIconOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VariableProfileExistsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckVariableProfileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariableProfileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariableProfilesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariableProfileListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVariableProfileListByTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on by the constructor for a local
        ''' endpoint. It becomes true once the caller assigns UseDefaultCredentials, or when the
        ''' first endpoint was not local.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from application settings through the shadowed Url property. The
        ''' stored value must therefore be an absolute URL, because the local check parses it with
        ''' System.Uri.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me runs the shadowed Url setter declared below rather than the
            ' base property, so its credential rule already applies during construction. At this
            ' point useDefaultCredentialsSetExplicitly still holds its default False. The endpoint
            ' is read from the settings class only here, once per instance. Editing the setting
            ' later affects instances created afterwards and never changes the Url of this one.
            Me.Url = My.MySettings.Default.FritzFonCtl_IIPSVariableManagerservice_IIPSVariableManagerservice
            ' A local endpoint gets default credentials. The flag is left false so the Url setter
            ' can turn them off again if the endpoint later moves elsewhere.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the assignment above. Setting Me.UseDefaultCredentials goes
                ' through the shadowed setter, which forces the flag to true. Swapping the two
                ' lines would leave the flag true, and a later move to a non-local URL would then
                ' keep default credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting endpoint counts as an explicit choice, so the Url setter
                ' never changes credentials for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so the credential rule below runs on every assignment through this
        ''' type. An assignment made through a reference typed as SoapHttpClientProtocol calls the
        ''' base property and skips the rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Reading needs no extra logic, so the getter returns whatever the base holds.
                ' That includes a value written through a reference typed as the base class, which
                ' skipped the credential rule in the setter.
                Return MyBase.Url
            End Get
            Set
                ' The old URL is read from MyBase.Url, so this test must run before it is replaced
                ' below. Default credentials are dropped only when all three hold: leaving a local
                ' endpoint, for a non-local one, and the caller never set them. Example: the
                ' instance starts at local host port 8080 and Url is then set to a remote host, so
                ' UseDefaultCredentials becomes false. Had the caller ever assigned
                ' UseDefaultCredentials, it would stay as assigned.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly. Going through Me.UseDefaultCredentials
                    ' would mark the value as explicit, and that would block any later reset.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new value is stored only after the credential decision, because the test
                ' above reads the old URL from MyBase.Url. AndAlso stops at the first false test,
                ' so the new value is parsed there only when the old URL was local and the flag is
                ' False. In every other case a malformed value reaches this line unparsed and is
                ' stored. When that parse does run and throws, this line is never reached and the
                ' old URL stays in place.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Every assignment here, even one that repeats the current value, records the choice as
        ''' explicit. After that, changes to Url no longer alter it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Returns the base value, which the Url setter may have switched to False without
                ' touching the flag. Reading the property marks nothing as explicit; only
                ' assignment does.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The setter writes MyBase rather than Me. Assigning Me.UseDefaultCredentials here
                ' would call this same setter again and recurse without end.
                MyBase.UseDefaultCredentials = value
                ' No code in this class sets the flag back to False after construction. The
                ' constructor is the only place that writes False, and it does so before any
                ' caller can assign. From here on, the Url setter leaves the credentials alone for
                ' this instance, whatever URLs are assigned later.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised only for calls started by the matching ...Async method. Blocking
        ''' calls return their value or throw directly and raise nothing.
        ''' </summary>
        Public Event CreateVariableCompleted As CreateVariableCompletedEventHandler
        
        ''' <summary>
        ''' All CreateVariableExAsync calls on this instance report to this one handler list. A
        ''' handler attached for one call also sees the others, and e.UserState is what tells them
        ''' apart.
        ''' </summary>
        Public Event CreateVariableExCompleted As CreateVariableExCompletedEventHandler
        
        Public Event DeleteVariableCompleted As DeleteVariableCompletedEventHandler
        
        Public Event ReadVariableBooleanCompleted As ReadVariableBooleanCompletedEventHandler
        
        Public Event WriteVariableBooleanCompleted As WriteVariableBooleanCompletedEventHandler
        
        Public Event ReadVariableIntegerCompleted As ReadVariableIntegerCompletedEventHandler
        
        Public Event WriteVariableIntegerCompleted As WriteVariableIntegerCompletedEventHandler
        
        Public Event ReadVariableFloatCompleted As ReadVariableFloatCompletedEventHandler
        
        Public Event WriteVariableFloatCompleted As WriteVariableFloatCompletedEventHandler
        
        Public Event ReadVariableStringCompleted As ReadVariableStringCompletedEventHandler
        
        Public Event WriteVariableStringCompleted As WriteVariableStringCompletedEventHandler
        
        Public Event ReadVariableStringExCompleted As ReadVariableStringExCompletedEventHandler
        
        Public Event WriteVariableStringExCompleted As WriteVariableStringExCompletedEventHandler
        
        Public Event GetVariableIDCompleted As GetVariableIDCompletedEventHandler
        
        Public Event VariableExistsCompleted As VariableExistsCompletedEventHandler
        
        Public Event CheckVariableCompleted As CheckVariableCompletedEventHandler
        
        Public Event GetVariableCompleted As GetVariableCompletedEventHandler
        
        Public Event GetVariablesCompleted As GetVariablesCompletedEventHandler
        
        Public Event GetVariableListCompleted As GetVariableListCompletedEventHandler
        
        Public Event GetVariableIDByNameCompleted As GetVariableIDByNameCompletedEventHandler
        
        Public Event SetVariableCustomProfileCompleted As SetVariableCustomProfileCompletedEventHandler
        
        Public Event SetVariableCustomActionCompleted As SetVariableCustomActionCompletedEventHandler
        
        Public Event CreateVariableProfileCompleted As CreateVariableProfileCompletedEventHandler
        
        Public Event DeleteVariableProfileCompleted As DeleteVariableProfileCompletedEventHandler
        
        Public Event SetVariableProfileTextCompleted As SetVariableProfileTextCompletedEventHandler
        
        Public Event SetVariableProfileValuesCompleted As SetVariableProfileValuesCompletedEventHandler
        
        Public Event SetVariableProfileDigitsCompleted As SetVariableProfileDigitsCompletedEventHandler
        
        Public Event SetVariableProfileAssociationCompleted As SetVariableProfileAssociationCompletedEventHandler
        
        Public Event SetVariableProfileAssociationsCompleted As SetVariableProfileAssociationsCompletedEventHandler
        
        Public Event SetVariableProfileIconCompleted As SetVariableProfileIconCompletedEventHandler
        
        Public Event VariableProfileExistsCompleted As VariableProfileExistsCompletedEventHandler
        
        Public Event CheckVariableProfileCompleted As CheckVariableProfileCompletedEventHandler
        
        Public Event GetVariableProfileCompleted As GetVariableProfileCompletedEventHandler
        
        Public Event GetVariableProfilesCompleted As GetVariableProfilesCompletedEventHandler
        
        Public Event GetVariableProfileListCompleted As GetVariableProfileListCompletedEventHandler
        
        ''' <summary>
        ''' The handler list is checked only when a reply is processed, not when the call starts. A
        ''' handler attached after GetVariableProfileListByTypeAsync has started therefore still
        ''' receives that call's completion, and one removed before the reply receives nothing.
        ''' </summary>
        Public Event GetVariableProfileListByTypeCompleted As GetVariableProfileListByTypeCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action and the request and response namespaces must match what the server
        ''' expects. The string passed to Invoke must equal this method's .NET name, because Invoke
        ''' reads the SOAP metadata from the calling method by that name. The object array must list
        ''' the arguments in parameter order. A server fault surfaces as a SoapException thrown from
        ''' Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#CreateVariable", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function CreateVariable(ByVal VarType As TIPSVarType) As <System.Xml.Serialization.SoapElementAttribute("return")> UShort
            ' VarType is boxed as a TIPSVarType value. The encoded serializer writes enum members
            ' by name, so vtBoolean travels as that text rather than as its numeric value 0.
            Dim results() As Object = Me.Invoke("CreateVariable", New Object() {VarType})
            ' results(0) holds the element named "return". The UShort the server sends is passed
            ' back unchanged.
            Return CType(results(0),UShort)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState. Concurrent calls of this operation then
        ''' cannot be told apart in the completion event.
        ''' </summary>
        Public Overloads Sub CreateVariableAsync(ByVal VarType As TIPSVarType)
            ' Forwarding keeps the lazy delegate setup and the InvokeAsync call in a single
            ' overload, so a change to how the call starts is made in one place only. The same
            ' forwarding shape is used by every one-argument-shorter Async overload below.
            Me.CreateVariableAsync(VarType, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the outcome arrives only through CreateVariableCompleted. userState
        ''' travels with the call, is handed back in the event args, and is the key that CancelAsync
        ''' uses to find the call.
        ''' </summary>
        Public Overloads Sub CreateVariableAsync(ByVal VarType As TIPSVarType, ByVal userState As Object)
            If (Me.CreateVariableOperationCompleted Is Nothing) Then
                ' The Is Nothing check and this assignment are not synchronized. If two threads
                ' start the first call at the same moment, both may create a delegate. Either one
                ' works, because both are bound to the same method on this instance, and the field
                ' simply keeps whichever was written last.
                Me.CreateVariableOperationCompleted = AddressOf Me.OnCreateVariableOperationCompleted
            End If
            ' InvokeAsync returns before the reply arrives, so control is back with the caller
            ' while the request is still in flight. The argument array is built now, so the
            ' VarType value at this moment is what is sent, even if the caller's variable changes
            ' later.
            Me.InvokeAsync("CreateVariable", New Object() {VarType}, Me.CreateVariableOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Invoked through the synchronization context captured when InvokeAsync started the call.
        ''' From a Windows Forms UI thread, handlers therefore run on that thread.
        ''' CreateVariableCompletedEvent is the event's hidden backing field: with no handler
        ''' attached, the result is dropped and no event args are built.
        ''' </summary>
        Private Sub OnCreateVariableOperationCompleted(ByVal arg As Object)
            ' VB binds Is more tightly than Not, so this reads as Not
            ' (CreateVariableCompletedEvent Is Nothing): true as soon as one handler is attached.
            ' The same test guards every On...OperationCompleted method below.
            If (Not (Me.CreateVariableCompletedEvent) Is Nothing) Then
                ' arg is always the InvokeCompletedEventArgs that InvokeAsync produces. Results is
                ' read only inside the typed event args, so a failed or cancelled call does not
                ' touch it here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' sender is Me, so a handler shared by several service instances can tell which
                ' one finished. A new args object is built for this completion, and nothing from
                ' another call's args is reused.
                RaiseEvent CreateVariableCompleted(Me, New CreateVariableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends VarType and then VariableID, in that order. The server's UShort reply is returned
        ''' as is, with no comparison against the VariableID that was sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#CreateVariableEx", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function CreateVariableEx(ByVal VarType As TIPSVarType, ByVal VariableID As UShort) As <System.Xml.Serialization.SoapElementAttribute("return")> UShort
            ' A caller holding an Integer ID must narrow it to UShort before calling. With VB's
            ' default overflow checking, a value such as 70000 throws OverflowException at that
            ' conversion, before any request is built.
            Dim results() As Object = Me.Invoke("CreateVariableEx", New Object() {VarType, VariableID})
            ' With an Object source, CType uses VB's runtime conversion. A boxed UShort comes back
            ' unchanged, and a Nothing in results(0) becomes 0 instead of throwing, so a returned
            ' 0 cannot be told apart from a missing value at this point.
            Return CType(results(0),UShort)
        End Function
        
        Public Overloads Sub CreateVariableExAsync(ByVal VarType As TIPSVarType, ByVal VariableID As UShort)
            Me.CreateVariableExAsync(VarType, VariableID, Nothing)
        End Sub
        
        Public Overloads Sub CreateVariableExAsync(ByVal VarType As TIPSVarType, ByVal VariableID As UShort, ByVal userState As Object)
            If (Me.CreateVariableExOperationCompleted Is Nothing) Then
                Me.CreateVariableExOperationCompleted = AddressOf Me.OnCreateVariableExOperationCompleted
            End If
            ' This array must match the one in the blocking CreateVariableEx element for element.
            ' Both forms resolve the same SOAP metadata by the name string, and the compiler
            ' cannot check an Object array against the parameter list, so a difference in order or
            ' count would go unnoticed at compile time.
            Me.InvokeAsync("CreateVariableEx", New Object() {VarType, VariableID}, Me.CreateVariableExOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateVariableExOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateVariableExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' CreateVariableExCompletedEventArgs keeps the results array as received and
                ' converts index 0 to UShort only when a handler reads Result. A handler that
                ' never reads Result never triggers the conversion or the error check.
                RaiseEvent CreateVariableExCompleted(Me, New CreateVariableExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Variable IDs are UShort throughout this client, so only 0 to 65535 can be expressed.
        ''' This operation has no return value, and failure shows only as an exception from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#DeleteVariable", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub DeleteVariable(ByVal VariableID As UShort)
            ' Invoke still returns an object array, but it is dropped here. The signature has no
            ' return value and no ByRef parameter, so nothing in the reply is needed.
            Me.Invoke("DeleteVariable", New Object() {VariableID})
        End Sub
        
        Public Overloads Sub DeleteVariableAsync(ByVal VariableID As UShort)
            Me.DeleteVariableAsync(VariableID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern as the other async starters. The delegate is created once and reused for
        ''' every DeleteVariable call on this instance.
        ''' </summary>
        Public Overloads Sub DeleteVariableAsync(ByVal VariableID As UShort, ByVal userState As Object)
            If (Me.DeleteVariableOperationCompleted Is Nothing) Then
                Me.DeleteVariableOperationCompleted = AddressOf Me.OnDeleteVariableOperationCompleted
            End If
            Me.InvokeAsync("DeleteVariable", New Object() {VariableID}, Me.DeleteVariableOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteVariableOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteVariableCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Operations with no return value report through plain AsyncCompletedEventArgs.
                ' These carry only Error, Cancelled and UserState; there is no result to read.
                RaiseEvent DeleteVariableCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed read. The client does no conversion itself, so the value is whatever the
        ''' deserializer produced for the Boolean return element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#ReadVariableBoolean", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function ReadVariableBoolean(ByVal VariableID As UShort) As <System.Xml.Serialization.SoapElementAttribute("return")> Boolean
            Dim results() As Object = Me.Invoke("ReadVariableBoolean", New Object() {VariableID})
            ' A Nothing converted to Boolean gives False, so a missing value reads the same as a
            ' stored False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub ReadVariableBooleanAsync(ByVal VariableID As UShort)
            Me.ReadVariableBooleanAsync(VariableID, Nothing)
        End Sub
        
        Public Overloads Sub ReadVariableBooleanAsync(ByVal VariableID As UShort, ByVal userState As Object)
            If (Me.ReadVariableBooleanOperationCompleted Is Nothing) Then
                Me.ReadVariableBooleanOperationCompleted = AddressOf Me.OnReadVariableBooleanOperationCompleted
            End If
            ' Overlapping calls share the one cached callback. InvokeAsync puts each call's own
            ' userState into the InvokeCompletedEventArgs it hands to that callback, which is how
            ' their completions stay separate even though the same method handles them all.
            Me.InvokeAsync("ReadVariableBoolean", New Object() {VariableID}, Me.ReadVariableBooleanOperationCompleted, userState)
        End Sub
        
        Private Sub OnReadVariableBooleanOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReadVariableBooleanCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReadVariableBooleanCompleted(Me, New ReadVariableBooleanCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' VariableID and VarValue are sent in that order. Nothing is returned, so success means
        ''' only that Invoke did not throw.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#WriteVariableBoolean", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub WriteVariableBoolean(ByVal VariableID As UShort, ByVal VarValue As Boolean)
            ' VarValue is boxed as Boolean, and the serializer writes it in XML Schema form, as
            ' the text true or false.
            Me.Invoke("WriteVariableBoolean", New Object() {VariableID, VarValue})
        End Sub
        
        Public Overloads Sub WriteVariableBooleanAsync(ByVal VariableID As UShort, ByVal VarValue As Boolean)
            Me.WriteVariableBooleanAsync(VariableID, VarValue, Nothing)
        End Sub
        
        Public Overloads Sub WriteVariableBooleanAsync(ByVal VariableID As UShort, ByVal VarValue As Boolean, ByVal userState As Object)
            If (Me.WriteVariableBooleanOperationCompleted Is Nothing) Then
                Me.WriteVariableBooleanOperationCompleted = AddressOf Me.OnWriteVariableBooleanOperationCompleted
            End If
            Me.InvokeAsync("WriteVariableBoolean", New Object() {VariableID, VarValue}, Me.WriteVariableBooleanOperationCompleted, userState)
        End Sub
        
        Private Sub OnWriteVariableBooleanOperationCompleted(ByVal arg As Object)
            If (Not (Me.WriteVariableBooleanCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args carry no value. A caller that needs the stored value afterwards must
                ' read it back, for example with ReadVariableBoolean, which costs a second round
                ' trip.
                RaiseEvent WriteVariableBooleanCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed read returning a 32-bit Integer from results(0).
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#ReadVariableInteger", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function ReadVariableInteger(ByVal VariableID As UShort) As <System.Xml.Serialization.SoapElementAttribute("return")> Integer
            Dim results() As Object = Me.Invoke("ReadVariableInteger", New Object() {VariableID})
            ' The reply's Integer passes through CType unchanged, so the whole 32-bit range
            ' reaches the caller. A Nothing here would become 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub ReadVariableIntegerAsync(ByVal VariableID As UShort)
            Me.ReadVariableIntegerAsync(VariableID, Nothing)
        End Sub
        
        Public Overloads Sub ReadVariableIntegerAsync(ByVal VariableID As UShort, ByVal userState As Object)
            If (Me.ReadVariableIntegerOperationCompleted Is Nothing) Then
                Me.ReadVariableIntegerOperationCompleted = AddressOf Me.OnReadVariableIntegerOperationCompleted
            End If
            Me.InvokeAsync("ReadVariableInteger", New Object() {VariableID}, Me.ReadVariableIntegerOperationCompleted, userState)
        End Sub
        
        Private Sub OnReadVariableIntegerOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReadVariableIntegerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReadVariableIntegerCompleted(Me, New ReadVariableIntegerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The value is sent as a 32-bit Integer. Any range rule for the variable is applied on the
        ''' server, not here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#WriteVariableInteger", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub WriteVariableInteger(ByVal VariableID As UShort, ByVal VarValue As Integer)
            ' Example: WriteVariableInteger(12, -5) builds the array {12, -5}, with the ID boxed
            ' as UShort and the value as Integer. The sign is neither checked nor changed.
            Me.Invoke("WriteVariableInteger", New Object() {VariableID, VarValue})
        End Sub
        
        Public Overloads Sub WriteVariableIntegerAsync(ByVal VariableID As UShort, ByVal VarValue As Integer)
            Me.WriteVariableIntegerAsync(VariableID, VarValue, Nothing)
        End Sub
        
        Public Overloads Sub WriteVariableIntegerAsync(ByVal VariableID As UShort, ByVal VarValue As Integer, ByVal userState As Object)
            If (Me.WriteVariableIntegerOperationCompleted Is Nothing) Then
                Me.WriteVariableIntegerOperationCompleted = AddressOf Me.OnWriteVariableIntegerOperationCompleted
            End If
            ' The async write boxes the same two values as the blocking form. The event raised
            ' later does not echo them back, so a handler that needs the written value must keep
            ' it elsewhere, for example inside userState.
            Me.InvokeAsync("WriteVariableInteger", New Object() {VariableID, VarValue}, Me.WriteVariableIntegerOperationCompleted, userState)
        End Sub
        
        Private Sub OnWriteVariableIntegerOperationCompleted(ByVal arg As Object)
            If (Not (Me.WriteVariableIntegerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WriteVariableIntegerCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Floating-point reads come back as Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#ReadVariableFloat", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function ReadVariableFloat(ByVal VariableID As UShort) As <System.Xml.Serialization.SoapElementAttribute("return")> Double
            Dim results() As Object = Me.Invoke("ReadVariableFloat", New Object() {VariableID})
            ' A Nothing here would convert to 0.0. Otherwise the Double is returned exactly as
            ' deserialized, with no rounding.
            Return CType(results(0),Double)
        End Function
        
        Public Overloads Sub ReadVariableFloatAsync(ByVal VariableID As UShort)
            Me.ReadVariableFloatAsync(VariableID, Nothing)
        End Sub
        
        Public Overloads Sub ReadVariableFloatAsync(ByVal VariableID As UShort, ByVal userState As Object)
            If (Me.ReadVariableFloatOperationCompleted Is Nothing) Then
                Me.ReadVariableFloatOperationCompleted = AddressOf Me.OnReadVariableFloatOperationCompleted
            End If
            Me.InvokeAsync("ReadVariableFloat", New Object() {VariableID}, Me.ReadVariableFloatOperationCompleted, userState)
        End Sub
        
        Private Sub OnReadVariableFloatOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReadVariableFloatCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReadVariableFloatCompleted(Me, New ReadVariableFloatCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The value is sent as Double. No rounding or range check happens on the client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#WriteVariableFloat", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub WriteVariableFloat(ByVal VariableID As UShort, ByVal VarValue As Double)
            Me.Invoke("WriteVariableFloat", New Object() {VariableID, VarValue})
        End Sub
        
        Public Overloads Sub WriteVariableFloatAsync(ByVal VariableID As UShort, ByVal VarValue As Double)
            Me.WriteVariableFloatAsync(VariableID, VarValue, Nothing)
        End Sub
        
        Public Overloads Sub WriteVariableFloatAsync(ByVal VariableID As UShort, ByVal VarValue As Double, ByVal userState As Object)
            If (Me.WriteVariableFloatOperationCompleted Is Nothing) Then
                Me.WriteVariableFloatOperationCompleted = AddressOf Me.OnWriteVariableFloatOperationCompleted
            End If
            ' A Single passed by the caller is widened to Double by the parameter type before
            ' boxing, so the request carries the Double form of that number.
            Me.InvokeAsync("WriteVariableFloat", New Object() {VariableID, VarValue}, Me.WriteVariableFloatOperationCompleted, userState)
        End Sub
        
        Private Sub OnWriteVariableFloatOperationCompleted(ByVal arg As Object)
            If (Not (Me.WriteVariableFloatCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WriteVariableFloatCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the server's string from results(0) with no decoding on the client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#ReadVariableString", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function ReadVariableString(ByVal VariableID As UShort) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            Dim results() As Object = Me.Invoke("ReadVariableString", New Object() {VariableID})
            ' CType of Nothing to String stays Nothing. When results(0) is Nothing the caller
            ' therefore gets Nothing rather than an empty string, and code that compares with an
            ' empty string needs to handle Nothing as well.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ReadVariableStringAsync(ByVal VariableID As UShort)
            Me.ReadVariableStringAsync(VariableID, Nothing)
        End Sub
        
        Public Overloads Sub ReadVariableStringAsync(ByVal VariableID As UShort, ByVal userState As Object)
            If (Me.ReadVariableStringOperationCompleted Is Nothing) Then
                Me.ReadVariableStringOperationCompleted = AddressOf Me.OnReadVariableStringOperationCompleted
            End If
            Me.InvokeAsync("ReadVariableString", New Object() {VariableID}, Me.ReadVariableStringOperationCompleted, userState)
        End Sub
        
        Private Sub OnReadVariableStringOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReadVariableStringCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReadVariableStringCompleted(Me, New ReadVariableStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' VarValue is sent as given. Compare WriteVariableStringEx, which also carries a Base64
        ''' flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#WriteVariableString", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub WriteVariableString(ByVal VariableID As UShort, ByVal VarValue As String)
            ' The String reference goes into the array as it is. The XML writer escapes markup
            ' characters such as < and & when it builds the request, so such text needs no
            ' preparation by the caller.
            Me.Invoke("WriteVariableString", New Object() {VariableID, VarValue})
        End Sub
        
        Public Overloads Sub WriteVariableStringAsync(ByVal VariableID As UShort, ByVal VarValue As String)
            Me.WriteVariableStringAsync(VariableID, VarValue, Nothing)
        End Sub
        
        Public Overloads Sub WriteVariableStringAsync(ByVal VariableID As UShort, ByVal VarValue As String, ByVal userState As Object)
            If (Me.WriteVariableStringOperationCompleted Is Nothing) Then
                Me.WriteVariableStringOperationCompleted = AddressOf Me.OnWriteVariableStringOperationCompleted
            End If
            ' Example: WriteVariableStringAsync(4, "x", "job1") sends {4, "x"} and later raises
            ' WriteVariableStringCompleted with e.UserState equal to "job1". No string content
            ' comes back in the event.
            Me.InvokeAsync("WriteVariableString", New Object() {VariableID, VarValue}, Me.WriteVariableStringOperationCompleted, userState)
        End Sub
        
        Private Sub OnWriteVariableStringOperationCompleted(ByVal arg As Object)
            If (Not (Me.WriteVariableStringCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WriteVariableStringCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Base64Encoded is sent with the request and then overwritten from results(1), which
        ''' follows the return value in results(0). The caller must read the flag after the call to
        ''' know how to treat the returned string, because nothing here decodes it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#ReadVariableStringEx", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function ReadVariableStringEx(ByVal VariableID As UShort, ByRef Base64Encoded As Boolean) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            Dim results() As Object = Me.Invoke("ReadVariableStringEx", New Object() {VariableID, Base64Encoded})
            ' The ByRef write-back must read results(1). Index 0 is always the return value in
            ' this reply layout.
            Base64Encoded = CType(results(1),Boolean)
            ' Example: a reply whose return is "abc" with the flag False gives results = {"abc",
            ' False}. The caller's Base64Encoded becomes False and "abc" is returned unchanged.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The async forms take Base64Encoded ByVal, so the caller's variable is never updated. The
        ''' server's flag arrives only in the results handed to ReadVariableStringExCompleted.
        ''' </summary>
        Public Overloads Sub ReadVariableStringExAsync(ByVal VariableID As UShort, ByVal Base64Encoded As Boolean)
            Me.ReadVariableStringExAsync(VariableID, Base64Encoded, Nothing)
        End Sub
        
        Public Overloads Sub ReadVariableStringExAsync(ByVal VariableID As UShort, ByVal Base64Encoded As Boolean, ByVal userState As Object)
            If (Me.ReadVariableStringExOperationCompleted Is Nothing) Then
                Me.ReadVariableStringExOperationCompleted = AddressOf Me.OnReadVariableStringExOperationCompleted
            End If
            Me.InvokeAsync("ReadVariableStringEx", New Object() {VariableID, Base64Encoded}, Me.ReadVariableStringExOperationCompleted, userState)
        End Sub
        
        Private Sub OnReadVariableStringExOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReadVariableStringExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' ReadVariableStringExCompletedEventArgs reads the string from index 0 and the
                ' flag from index 1. This is the same layout the blocking method uses for its
                ' return value and its ByRef write-back.
                RaiseEvent ReadVariableStringExCompleted(Me, New ReadVariableStringExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' VarValue and the flag are sent unchanged. Nothing here encodes VarValue, so when True is
        ''' passed, VarValue must already be in the form that flag announces.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#WriteVariableStringEx", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub WriteVariableStringEx(ByVal VariableID As UShort, ByVal VarValue As String, ByVal Base64Encoded As Boolean)
            ' The order is VariableID, VarValue, Base64Encoded. Unlike in ReadVariableStringEx,
            ' the flag here is ByVal and only travels to the server; nothing comes back to
            ' overwrite it.
            Me.Invoke("WriteVariableStringEx", New Object() {VariableID, VarValue, Base64Encoded})
        End Sub
        
        Public Overloads Sub WriteVariableStringExAsync(ByVal VariableID As UShort, ByVal VarValue As String, ByVal Base64Encoded As Boolean)
            Me.WriteVariableStringExAsync(VariableID, VarValue, Base64Encoded, Nothing)
        End Sub
        
        Public Overloads Sub WriteVariableStringExAsync(ByVal VariableID As UShort, ByVal VarValue As String, ByVal Base64Encoded As Boolean, ByVal userState As Object)
            If (Me.WriteVariableStringExOperationCompleted Is Nothing) Then
                Me.WriteVariableStringExOperationCompleted = AddressOf Me.OnWriteVariableStringExOperationCompleted
            End If
            Me.InvokeAsync("WriteVariableStringEx", New Object() {VariableID, VarValue, Base64Encoded}, Me.WriteVariableStringExOperationCompleted, userState)
        End Sub
        
        Private Sub OnWriteVariableStringExOperationCompleted(ByVal arg As Object)
            If (Not (Me.WriteVariableStringExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WriteVariableStringExCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' VarName is sent as given, with no trimming or case change on the client. The server's
        ''' UShort is returned unchecked.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#GetVariableID", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function GetVariableID(ByVal VarName As String) As <System.Xml.Serialization.SoapElementAttribute("return")> UShort
            Dim results() As Object = Me.Invoke("GetVariableID", New Object() {VarName})
            ' Only the name is sent. GetVariableIDByName is the operation that additionally sends
            ' a ParentID.
            Return CType(results(0),UShort)
        End Function
        
        Public Overloads Sub GetVariableIDAsync(ByVal VarName As String)
            Me.GetVariableIDAsync(VarName, Nothing)
        End Sub
        
        Public Overloads Sub GetVariableIDAsync(ByVal VarName As String, ByVal userState As Object)
            If (Me.GetVariableIDOperationCompleted Is Nothing) Then
                Me.GetVariableIDOperationCompleted = AddressOf Me.OnGetVariableIDOperationCompleted
            End If
            Me.InvokeAsync("GetVariableID", New Object() {VarName}, Me.GetVariableIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariableIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariableIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariableIDCompleted(Me, New GetVariableIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the server's Boolean answer. Unlike the typed reads, this query does not depend
        ''' on the variable's type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#VariableExists", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function VariableExists(ByVal VariableID As UShort) As <System.Xml.Serialization.SoapElementAttribute("return")> Boolean
            Dim results() As Object = Me.Invoke("VariableExists", New Object() {VariableID})
            ' A VariableExists check followed by a read is two separate round trips. Nothing on
            ' the client holds the variable between them, so the answer can be out of date by the
            ' time the read is sent.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub VariableExistsAsync(ByVal VariableID As UShort)
            Me.VariableExistsAsync(VariableID, Nothing)
        End Sub
        
        Public Overloads Sub VariableExistsAsync(ByVal VariableID As UShort, ByVal userState As Object)
            If (Me.VariableExistsOperationCompleted Is Nothing) Then
                Me.VariableExistsOperationCompleted = AddressOf Me.OnVariableExistsOperationCompleted
            End If
            Me.InvokeAsync("VariableExists", New Object() {VariableID}, Me.VariableExistsOperationCompleted, userState)
        End Sub
        
        Private Sub OnVariableExistsOperationCompleted(ByVal arg As Object)
            If (Not (Me.VariableExistsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VariableExistsCompleted(Me, New VariableExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' No return value. The only outcome the client sees is whether Invoke throws.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#CheckVariable", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub CheckVariable(ByVal VariableID As UShort)
            Me.Invoke("CheckVariable", New Object() {VariableID})
        End Sub
        
        Public Overloads Sub CheckVariableAsync(ByVal VariableID As UShort)
            Me.CheckVariableAsync(VariableID, Nothing)
        End Sub
        
        Public Overloads Sub CheckVariableAsync(ByVal VariableID As UShort, ByVal userState As Object)
            If (Me.CheckVariableOperationCompleted Is Nothing) Then
                Me.CheckVariableOperationCompleted = AddressOf Me.OnCheckVariableOperationCompleted
            End If
            Me.InvokeAsync("CheckVariable", New Object() {VariableID}, Me.CheckVariableOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckVariableOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckVariableCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' In the async form a rejection appears as e.Error rather than as an exception.
                ' AsyncCompletedEventArgs has no Result whose getter would throw it, so a handler
                ' must test Error itself.
                RaiseEvent CheckVariableCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The TIPSVariable is built by the encoded SOAP deserializer from the reply's return
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#GetVariable", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function GetVariable(ByVal VariableID As UShort) As <System.Xml.Serialization.SoapElementAttribute("return")> TIPSVariable
            Dim results() As Object = Me.Invoke("GetVariable", New Object() {VariableID})
            ' CType to a class type is a reference conversion here. The deserialized TIPSVariable
            ' instance itself is returned, and Nothing passes through as Nothing.
            Return CType(results(0),TIPSVariable)
        End Function
        
        Public Overloads Sub GetVariableAsync(ByVal VariableID As UShort)
            Me.GetVariableAsync(VariableID, Nothing)
        End Sub
        
        Public Overloads Sub GetVariableAsync(ByVal VariableID As UShort, ByVal userState As Object)
            If (Me.GetVariableOperationCompleted Is Nothing) Then
                Me.GetVariableOperationCompleted = AddressOf Me.OnGetVariableOperationCompleted
            End If
            Me.InvokeAsync("GetVariable", New Object() {VariableID}, Me.GetVariableOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariableOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariableCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariableCompleted(Me, New GetVariableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The whole ID array is sent as one argument, so the wrapping object array has exactly one
        ''' element. The returned array comes from the server; this code does not check that its
        ''' length or order matches VariableIDs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#GetVariables", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function GetVariables(ByVal VariableIDs() As UShort) As <System.Xml.Serialization.SoapElementAttribute("return")> TIPSVariable()
            ' Wrapping keeps the array as one argument. Arrays of value types are not covariant,
            ' so a UShort array is not an Object array and could not stand in for the argument
            ' list in any case.
            Dim results() As Object = Me.Invoke("GetVariables", New Object() {VariableIDs})
            ' CType on an array is a reference conversion, so the caller receives the very array
            ' the deserializer built, not a copy.
            Return CType(results(0),TIPSVariable())
        End Function
        
        Public Overloads Sub GetVariablesAsync(ByVal VariableIDs() As UShort)
            Me.GetVariablesAsync(VariableIDs, Nothing)
        End Sub
        
        Public Overloads Sub GetVariablesAsync(ByVal VariableIDs() As UShort, ByVal userState As Object)
            If (Me.GetVariablesOperationCompleted Is Nothing) Then
                Me.GetVariablesOperationCompleted = AddressOf Me.OnGetVariablesOperationCompleted
            End If
            ' The wrapping is the same single element as in the blocking GetVariables. Only the
            ' delivery differs: the returned array arrives later as e.Result in
            ' GetVariablesCompleted.
            Me.InvokeAsync("GetVariables", New Object() {VariableIDs}, Me.GetVariablesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariablesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariablesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariablesCompleted(Me, New GetVariablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' New Object(-1) {} is a zero-length argument array, since an upper bound of -1 means no
        ''' elements. Invoke still needs an array when the operation has no parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#GetVariableList", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function GetVariableList() As <System.Xml.Serialization.SoapElementAttribute("return")> UShort()
            Dim results() As Object = Me.Invoke("GetVariableList", New Object(-1) {})
            ' The reply lists IDs only. The matching TIPSVariable objects need a further call,
            ' such as GetVariables with this array.
            Return CType(results(0),UShort())
        End Function
        
        Public Overloads Sub GetVariableListAsync()
            Me.GetVariableListAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetVariableListAsync(ByVal userState As Object)
            If (Me.GetVariableListOperationCompleted Is Nothing) Then
                Me.GetVariableListOperationCompleted = AddressOf Me.OnGetVariableListOperationCompleted
            End If
            ' Same empty argument array as the blocking form. The operation takes no input, so
            ' only userState distinguishes concurrent calls.
            Me.InvokeAsync("GetVariableList", New Object(-1) {}, Me.GetVariableListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariableListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariableListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariableListCompleted(Me, New GetVariableListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Name is looked up under ParentID. The arguments go in the order Name, then ParentID, and
        ''' must stay in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#GetVariableIDByName", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function GetVariableIDByName(ByVal Name As String, ByVal ParentID As UShort) As <System.Xml.Serialization.SoapElementAttribute("return")> UShort
            ' The argument array is Object(), so the compiler cannot catch Name and ParentID being
            ' swapped inside it. The typed parameters protect only the call site, not this array.
            Dim results() As Object = Me.Invoke("GetVariableIDByName", New Object() {Name, ParentID})
            Return CType(results(0),UShort)
        End Function
        
        Public Overloads Sub GetVariableIDByNameAsync(ByVal Name As String, ByVal ParentID As UShort)
            Me.GetVariableIDByNameAsync(Name, ParentID, Nothing)
        End Sub
        
        Public Overloads Sub GetVariableIDByNameAsync(ByVal Name As String, ByVal ParentID As UShort, ByVal userState As Object)
            If (Me.GetVariableIDByNameOperationCompleted Is Nothing) Then
                Me.GetVariableIDByNameOperationCompleted = AddressOf Me.OnGetVariableIDByNameOperationCompleted
            End If
            Me.InvokeAsync("GetVariableIDByName", New Object() {Name, ParentID}, Me.GetVariableIDByNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariableIDByNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariableIDByNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariableIDByNameCompleted(Me, New GetVariableIDByNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Links the variable to a profile by name. The name is sent as given; whether the profile
        ''' exists is decided on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#SetVariableCustomProfile", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub SetVariableCustomProfile(ByVal VariableID As UShort, ByVal VarProfileName As String)
            Me.Invoke("SetVariableCustomProfile", New Object() {VariableID, VarProfileName})
        End Sub
        
        Public Overloads Sub SetVariableCustomProfileAsync(ByVal VariableID As UShort, ByVal VarProfileName As String)
            Me.SetVariableCustomProfileAsync(VariableID, VarProfileName, Nothing)
        End Sub
        
        Public Overloads Sub SetVariableCustomProfileAsync(ByVal VariableID As UShort, ByVal VarProfileName As String, ByVal userState As Object)
            If (Me.SetVariableCustomProfileOperationCompleted Is Nothing) Then
                Me.SetVariableCustomProfileOperationCompleted = AddressOf Me.OnSetVariableCustomProfileOperationCompleted
            End If
            ' VariableID and the profile name are boxed now. The handler later learns nothing back
            ' except Error, Cancelled and UserState.
            Me.InvokeAsync("SetVariableCustomProfile", New Object() {VariableID, VarProfileName}, Me.SetVariableCustomProfileOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetVariableCustomProfileOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetVariableCustomProfileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetVariableCustomProfileCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Both IDs are UShort and are sent in the order VariableID, then ScriptID. Swapping them
        ''' in the array would swap their meaning on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#SetVariableCustomAction", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub SetVariableCustomAction(ByVal VariableID As UShort, ByVal ScriptID As UShort)
            Me.Invoke("SetVariableCustomAction", New Object() {VariableID, ScriptID})
        End Sub
        
        Public Overloads Sub SetVariableCustomActionAsync(ByVal VariableID As UShort, ByVal ScriptID As UShort)
            Me.SetVariableCustomActionAsync(VariableID, ScriptID, Nothing)
        End Sub
        
        Public Overloads Sub SetVariableCustomActionAsync(ByVal VariableID As UShort, ByVal ScriptID As UShort, ByVal userState As Object)
            If (Me.SetVariableCustomActionOperationCompleted Is Nothing) Then
                Me.SetVariableCustomActionOperationCompleted = AddressOf Me.OnSetVariableCustomActionOperationCompleted
            End If
            ' Example: SetVariableCustomActionAsync(10, 20) sends VariableID 10 and ScriptID 20,
            ' in that order, and reports through SetVariableCustomActionCompleted.
            Me.InvokeAsync("SetVariableCustomAction", New Object() {VariableID, ScriptID}, Me.SetVariableCustomActionOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetVariableCustomActionOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetVariableCustomActionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetVariableCustomActionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the profile name and then its TIPSVarType. The type is serialized by its enum
        ''' value name in the encoded format.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#CreateVariableProfile", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub CreateVariableProfile(ByVal VarProfileName As String, ByVal VarProfileType As TIPSVarType)
            Me.Invoke("CreateVariableProfile", New Object() {VarProfileName, VarProfileType})
        End Sub
        
        Public Overloads Sub CreateVariableProfileAsync(ByVal VarProfileName As String, ByVal VarProfileType As TIPSVarType)
            Me.CreateVariableProfileAsync(VarProfileName, VarProfileType, Nothing)
        End Sub
        
        Public Overloads Sub CreateVariableProfileAsync(ByVal VarProfileName As String, ByVal VarProfileType As TIPSVarType, ByVal userState As Object)
            If (Me.CreateVariableProfileOperationCompleted Is Nothing) Then
                Me.CreateVariableProfileOperationCompleted = AddressOf Me.OnCreateVariableProfileOperationCompleted
            End If
            ' VarProfileType is boxed as the enum and, as in the blocking form, written by member
            ' name.
            Me.InvokeAsync("CreateVariableProfile", New Object() {VarProfileName, VarProfileType}, Me.CreateVariableProfileOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateVariableProfileOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateVariableProfileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateVariableProfileCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Profiles are addressed by name, not by numeric ID. Nothing is returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#DeleteVariableProfile", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub DeleteVariableProfile(ByVal VarProfileName As String)
            Me.Invoke("DeleteVariableProfile", New Object() {VarProfileName})
        End Sub
        
        Public Overloads Sub DeleteVariableProfileAsync(ByVal VarProfileName As String)
            Me.DeleteVariableProfileAsync(VarProfileName, Nothing)
        End Sub
        
        Public Overloads Sub DeleteVariableProfileAsync(ByVal VarProfileName As String, ByVal userState As Object)
            If (Me.DeleteVariableProfileOperationCompleted Is Nothing) Then
                Me.DeleteVariableProfileOperationCompleted = AddressOf Me.OnDeleteVariableProfileOperationCompleted
            End If
            Me.InvokeAsync("DeleteVariableProfile", New Object() {VarProfileName}, Me.DeleteVariableProfileOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteVariableProfileOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteVariableProfileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteVariableProfileCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Prefix and Suffix are sent exactly as given, including empty strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#SetVariableProfileText", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub SetVariableProfileText(ByVal VarProfileName As String, ByVal Prefix As String, ByVal Suffix As String)
            Me.Invoke("SetVariableProfileText", New Object() {VarProfileName, Prefix, Suffix})
        End Sub
        
        Public Overloads Sub SetVariableProfileTextAsync(ByVal VarProfileName As String, ByVal Prefix As String, ByVal Suffix As String)
            Me.SetVariableProfileTextAsync(VarProfileName, Prefix, Suffix, Nothing)
        End Sub
        
        Public Overloads Sub SetVariableProfileTextAsync(ByVal VarProfileName As String, ByVal Prefix As String, ByVal Suffix As String, ByVal userState As Object)
            If (Me.SetVariableProfileTextOperationCompleted Is Nothing) Then
                Me.SetVariableProfileTextOperationCompleted = AddressOf Me.OnSetVariableProfileTextOperationCompleted
            End If
            Me.InvokeAsync("SetVariableProfileText", New Object() {VarProfileName, Prefix, Suffix}, Me.SetVariableProfileTextOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetVariableProfileTextOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetVariableProfileTextCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetVariableProfileTextCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' MinValue, MaxValue and StepSize are sent as Double in that order. The client does not
        ''' check that MinValue is at most MaxValue or that StepSize is positive. Reordering the
        ''' array would silently swap the values on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#SetVariableProfileValues", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub SetVariableProfileValues(ByVal VarProfileName As String, ByVal MinValue As Double, ByVal MaxValue As Double, ByVal StepSize As Double)
            ' Example: SetVariableProfileValues("P", 0, 100, 0.5) widens the Integer literals to
            ' Double at the call, so the array is {"P", 0.0, 100.0, 0.5}.
            Me.Invoke("SetVariableProfileValues", New Object() {VarProfileName, MinValue, MaxValue, StepSize})
        End Sub
        
        Public Overloads Sub SetVariableProfileValuesAsync(ByVal VarProfileName As String, ByVal MinValue As Double, ByVal MaxValue As Double, ByVal StepSize As Double)
            Me.SetVariableProfileValuesAsync(VarProfileName, MinValue, MaxValue, StepSize, Nothing)
        End Sub
        
        Public Overloads Sub SetVariableProfileValuesAsync(ByVal VarProfileName As String, ByVal MinValue As Double, ByVal MaxValue As Double, ByVal StepSize As Double, ByVal userState As Object)
            If (Me.SetVariableProfileValuesOperationCompleted Is Nothing) Then
                Me.SetVariableProfileValuesOperationCompleted = AddressOf Me.OnSetVariableProfileValuesOperationCompleted
            End If
            ' The values and their order are the same as in the blocking form: the name at index
            ' 0, MinValue at 1, MaxValue at 2, StepSize at 3.
            Me.InvokeAsync("SetVariableProfileValues", New Object() {VarProfileName, MinValue, MaxValue, StepSize}, Me.SetVariableProfileValuesOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetVariableProfileValuesOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetVariableProfileValuesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetVariableProfileValuesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Digits is sent as a 32-bit Integer. The client does not check its range.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#SetVariableProfileDigits", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub SetVariableProfileDigits(ByVal VarProfileName As String, ByVal Digits As Integer)
            Me.Invoke("SetVariableProfileDigits", New Object() {VarProfileName, Digits})
        End Sub
        
        Public Overloads Sub SetVariableProfileDigitsAsync(ByVal VarProfileName As String, ByVal Digits As Integer)
            Me.SetVariableProfileDigitsAsync(VarProfileName, Digits, Nothing)
        End Sub
        
        Public Overloads Sub SetVariableProfileDigitsAsync(ByVal VarProfileName As String, ByVal Digits As Integer, ByVal userState As Object)
            If (Me.SetVariableProfileDigitsOperationCompleted Is Nothing) Then
                Me.SetVariableProfileDigitsOperationCompleted = AddressOf Me.OnSetVariableProfileDigitsOperationCompleted
            End If
            Me.InvokeAsync("SetVariableProfileDigits", New Object() {VarProfileName, Digits}, Me.SetVariableProfileDigitsOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetVariableProfileDigitsOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetVariableProfileDigitsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetVariableProfileDigitsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sets one association: the arguments are the value, its name and its icon, sent in that
        ''' order. The Double value is passed without rounding.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#SetVariableProfileAssociation", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub SetVariableProfileAssociation(ByVal VarProfileName As String, ByVal AssociationValue As Double, ByVal AssociationName As String, ByVal AssociationIcon As String)
            ' Example: SetVariableProfileAssociation("P", 1, "On", "") sends {"P", 1.0, "On", ""}.
            ' The Integer 1 is widened to Double by the parameter type, and the empty icon string
            ' is sent as given.
            Me.Invoke("SetVariableProfileAssociation", New Object() {VarProfileName, AssociationValue, AssociationName, AssociationIcon})
        End Sub
        
        Public Overloads Sub SetVariableProfileAssociationAsync(ByVal VarProfileName As String, ByVal AssociationValue As Double, ByVal AssociationName As String, ByVal AssociationIcon As String)
            Me.SetVariableProfileAssociationAsync(VarProfileName, AssociationValue, AssociationName, AssociationIcon, Nothing)
        End Sub
        
        Public Overloads Sub SetVariableProfileAssociationAsync(ByVal VarProfileName As String, ByVal AssociationValue As Double, ByVal AssociationName As String, ByVal AssociationIcon As String, ByVal userState As Object)
            If (Me.SetVariableProfileAssociationOperationCompleted Is Nothing) Then
                Me.SetVariableProfileAssociationOperationCompleted = AddressOf Me.OnSetVariableProfileAssociationOperationCompleted
            End If
            Me.InvokeAsync("SetVariableProfileAssociation", New Object() {VarProfileName, AssociationValue, AssociationName, AssociationIcon}, Me.SetVariableProfileAssociationOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetVariableProfileAssociationOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetVariableProfileAssociationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetVariableProfileAssociationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The TIPSValueAssociation array is the reason the class carries SoapInclude. The array is
        ''' sent as one argument inside a single-element object array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#SetVariableProfileAssociations", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub SetVariableProfileAssociations(ByVal VarProfileName As String, ByVal Associations() As TIPSValueAssociation)
            ' Associations sits at index 1 next to the name, giving a two-element array. A Nothing
            ' array is still placed there, as a Nothing element.
            Me.Invoke("SetVariableProfileAssociations", New Object() {VarProfileName, Associations})
        End Sub
        
        Public Overloads Sub SetVariableProfileAssociationsAsync(ByVal VarProfileName As String, ByVal Associations() As TIPSValueAssociation)
            Me.SetVariableProfileAssociationsAsync(VarProfileName, Associations, Nothing)
        End Sub
        
        Public Overloads Sub SetVariableProfileAssociationsAsync(ByVal VarProfileName As String, ByVal Associations() As TIPSValueAssociation, ByVal userState As Object)
            If (Me.SetVariableProfileAssociationsOperationCompleted Is Nothing) Then
                Me.SetVariableProfileAssociationsOperationCompleted = AddressOf Me.OnSetVariableProfileAssociationsOperationCompleted
            End If
            Me.InvokeAsync("SetVariableProfileAssociations", New Object() {VarProfileName, Associations}, Me.SetVariableProfileAssociationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetVariableProfileAssociationsOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetVariableProfileAssociationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetVariableProfileAssociationsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Icon is sent as a plain string, exactly as given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#SetVariableProfileIcon", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub SetVariableProfileIcon(ByVal VarProfileName As String, ByVal Icon As String)
            Me.Invoke("SetVariableProfileIcon", New Object() {VarProfileName, Icon})
        End Sub
        
        Public Overloads Sub SetVariableProfileIconAsync(ByVal VarProfileName As String, ByVal Icon As String)
            Me.SetVariableProfileIconAsync(VarProfileName, Icon, Nothing)
        End Sub
        
        Public Overloads Sub SetVariableProfileIconAsync(ByVal VarProfileName As String, ByVal Icon As String, ByVal userState As Object)
            If (Me.SetVariableProfileIconOperationCompleted Is Nothing) Then
                Me.SetVariableProfileIconOperationCompleted = AddressOf Me.OnSetVariableProfileIconOperationCompleted
            End If
            Me.InvokeAsync("SetVariableProfileIcon", New Object() {VarProfileName, Icon}, Me.SetVariableProfileIconOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetVariableProfileIconOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetVariableProfileIconCompletedEvent) Is Nothing) Then
                ' The event carries no profile data. A handler that needs to confirm the icon must
                ' read the profile back, for example with GetVariableProfile.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetVariableProfileIconCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Answers from the server by profile name. Nothing is cached on the client, so each call
        ''' costs one round trip.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#VariableProfileExists", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function VariableProfileExists(ByVal VarProfileName As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Boolean
            Dim results() As Object = Me.Invoke("VariableProfileExists", New Object() {VarProfileName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub VariableProfileExistsAsync(ByVal VarProfileName As String)
            Me.VariableProfileExistsAsync(VarProfileName, Nothing)
        End Sub
        
        Public Overloads Sub VariableProfileExistsAsync(ByVal VarProfileName As String, ByVal userState As Object)
            If (Me.VariableProfileExistsOperationCompleted Is Nothing) Then
                Me.VariableProfileExistsOperationCompleted = AddressOf Me.OnVariableProfileExistsOperationCompleted
            End If
            Me.InvokeAsync("VariableProfileExists", New Object() {VarProfileName}, Me.VariableProfileExistsOperationCompleted, userState)
        End Sub
        
        Private Sub OnVariableProfileExistsOperationCompleted(ByVal arg As Object)
            If (Not (Me.VariableProfileExistsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VariableProfileExistsCompleted(Me, New VariableProfileExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' No return value. A profile that fails the check shows up only as an exception from
        ''' Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#CheckVariableProfile", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Sub CheckVariableProfile(ByVal VarProfileName As String)
            Me.Invoke("CheckVariableProfile", New Object() {VarProfileName})
        End Sub
        
        Public Overloads Sub CheckVariableProfileAsync(ByVal VarProfileName As String)
            Me.CheckVariableProfileAsync(VarProfileName, Nothing)
        End Sub
        
        Public Overloads Sub CheckVariableProfileAsync(ByVal VarProfileName As String, ByVal userState As Object)
            If (Me.CheckVariableProfileOperationCompleted Is Nothing) Then
                Me.CheckVariableProfileOperationCompleted = AddressOf Me.OnCheckVariableProfileOperationCompleted
            End If
            Me.InvokeAsync("CheckVariableProfile", New Object() {VarProfileName}, Me.CheckVariableProfileOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckVariableProfileOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckVariableProfileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckVariableProfileCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The TIPSVarProfile is deserialized from the reply's return element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#GetVariableProfile", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function GetVariableProfile(ByVal VarProfileName As String) As <System.Xml.Serialization.SoapElementAttribute("return")> TIPSVarProfile
            Dim results() As Object = Me.Invoke("GetVariableProfile", New Object() {VarProfileName})
            ' This is the same reference conversion as in GetVariable: the TIPSVarProfile
            ' instance, or Nothing, is returned as deserialized.
            Return CType(results(0),TIPSVarProfile)
        End Function
        
        Public Overloads Sub GetVariableProfileAsync(ByVal VarProfileName As String)
            Me.GetVariableProfileAsync(VarProfileName, Nothing)
        End Sub
        
        Public Overloads Sub GetVariableProfileAsync(ByVal VarProfileName As String, ByVal userState As Object)
            If (Me.GetVariableProfileOperationCompleted Is Nothing) Then
                Me.GetVariableProfileOperationCompleted = AddressOf Me.OnGetVariableProfileOperationCompleted
            End If
            Me.InvokeAsync("GetVariableProfile", New Object() {VarProfileName}, Me.GetVariableProfileOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariableProfileOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariableProfileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariableProfileCompleted(Me, New GetVariableProfileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The names must stay wrapped in a new one-element object array. Passing the String array
        ''' itself would let array covariance treat it as the Object argument list, and each name
        ''' would be sent as a separate argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#GetVariableProfiles", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function GetVariableProfiles(ByVal VarProfileNames() As String) As <System.Xml.Serialization.SoapElementAttribute("return")> TIPSVarProfile()
            Dim results() As Object = Me.Invoke("GetVariableProfiles", New Object() {VarProfileNames})
            ' If results(0) held anything other than a TIPSVarProfile array, this cast would throw
            ' InvalidCastException. Nothing passes through as Nothing.
            Return CType(results(0),TIPSVarProfile())
        End Function
        
        Public Overloads Sub GetVariableProfilesAsync(ByVal VarProfileNames() As String)
            Me.GetVariableProfilesAsync(VarProfileNames, Nothing)
        End Sub
        
        Public Overloads Sub GetVariableProfilesAsync(ByVal VarProfileNames() As String, ByVal userState As Object)
            If (Me.GetVariableProfilesOperationCompleted Is Nothing) Then
                Me.GetVariableProfilesOperationCompleted = AddressOf Me.OnGetVariableProfilesOperationCompleted
            End If
            ' VarProfileNames is wrapped as one element here too. Without the wrapper, the String
            ' array would be taken as the whole argument list.
            Me.InvokeAsync("GetVariableProfiles", New Object() {VarProfileNames}, Me.GetVariableProfilesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariableProfilesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariableProfilesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariableProfilesCompleted(Me, New GetVariableProfilesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Zero-length argument array, as in GetVariableList. The reply is the array of profile
        ''' names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#GetVariableProfileList", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function GetVariableProfileList() As <System.Xml.Serialization.SoapElementAttribute("return")> String()
            Dim results() As Object = Me.Invoke("GetVariableProfileList", New Object(-1) {})
            ' The returned String array matches the parameter type of GetVariableProfiles, so it
            ' can be passed there directly to fetch all listed profiles in one call.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetVariableProfileListAsync()
            Me.GetVariableProfileListAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetVariableProfileListAsync(ByVal userState As Object)
            If (Me.GetVariableProfileListOperationCompleted Is Nothing) Then
                Me.GetVariableProfileListOperationCompleted = AddressOf Me.OnGetVariableProfileListOperationCompleted
            End If
            ' The same empty argument array as the blocking GetVariableProfileList. With no input
            ' to tell calls apart, only userState does that.
            Me.InvokeAsync("GetVariableProfileList", New Object(-1) {}, Me.GetVariableProfileListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariableProfileListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariableProfileListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariableProfileListCompleted(Me, New GetVariableProfileListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the TIPSVarType filter and returns only the names the server reports for that
        ''' type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UIPSTypes-IIPSVariableManager#GetVariableProfileListByType", RequestNamespace:="urn:UIPSTypes-IIPSVariableManager", ResponseNamespace:="urn:UIPSTypes-IIPSVariableManager")>  _
        Public Function GetVariableProfileListByType(ByVal VarProfileType As TIPSVarType) As <System.Xml.Serialization.SoapElementAttribute("return")> String()
            Dim results() As Object = Me.Invoke("GetVariableProfileListByType", New Object() {VarProfileType})
            ' The filter is written by enum member name, as in CreateVariableProfile. The reply's
            ' String array is returned as deserialized, without a copy.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetVariableProfileListByTypeAsync(ByVal VarProfileType As TIPSVarType)
            Me.GetVariableProfileListByTypeAsync(VarProfileType, Nothing)
        End Sub
        
        Public Overloads Sub GetVariableProfileListByTypeAsync(ByVal VarProfileType As TIPSVarType, ByVal userState As Object)
            If (Me.GetVariableProfileListByTypeOperationCompleted Is Nothing) Then
                Me.GetVariableProfileListByTypeOperationCompleted = AddressOf Me.OnGetVariableProfileListByTypeOperationCompleted
            End If
            Me.InvokeAsync("GetVariableProfileListByType", New Object() {VarProfileType}, Me.GetVariableProfileListByTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVariableProfileListByTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVariableProfileListByTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVariableProfileListByTypeCompleted(Me, New GetVariableProfileListByTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Exposes the base cancellation for calls started with a matching userState. A cancelled
        ''' call still raises its completion event, which then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows hides the base member of the same name. This version only forwards, so
            ' calling it through this type or through the base behaves the same.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' A URL counts as local only when its host equals "localHost", compared ordinally and
        ''' ignoring case, and its port is 1024 or higher. Nothing and String.Empty return false
        ''' without being parsed.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Because this returns False, a Nothing endpoint never counts as local. The
                ' constructor would then take its Else branch and mark the credentials choice as
                ' explicit.
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException. That
            ' exception reaches the constructor or the Url setter that called here.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: local host on port 8080 gives true. The same host on port 80 gives false,
            ' and so does any other host on any port.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every remaining case returns here, including a file URI, whose Port is -1.
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' The kinds of variable that the Read/Write operations name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:UIPSTypes")>  _
    Public Enum TIPSVarType
        
        ''' <summary>
        ''' With no explicit values, VB numbers members from 0 in declaration order: vtBoolean 0,
        ''' vtInteger 1, vtFloat 2, vtString 3. The encoded serializer sends member names, so
        ''' renaming a member changes what the server receives, while reordering changes only the
        ''' numbers seen in .NET code.
        ''' </summary>
        vtBoolean
        
        vtInteger
        
        vtFloat
        
        vtString
    End Enum
    
    ''' <summary>
    ''' A variable as GetVariable returns it. Like TIPSMessage, the property names must match the
    ''' server's field names.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:UIPSTypes")>  _
    Public Class TIPSVariable
        
        ''' <summary>
        ''' Starts as Nothing. When a reply has no VariableValue element, the deserializer leaves it
        ''' so, and callers must test for Nothing before reading ValueInteger.
        ''' </summary>
        Private variableValueField As TIPSVariableValue
        
        ''' <summary>
        ''' The public read/write property is what the serializer maps. No Soap attribute renames
        ''' it, so its name is the element name, and renaming the property changes the element the
        ''' deserializer looks for.
        ''' </summary>
        Public Property VariableValue() As TIPSVariableValue
            Get
                Return Me.variableValueField
            End Get
            Set
                Me.variableValueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The current value of a variable. ValueInteger holds it for an integer variable.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:UIPSTypes")>  _
    Public Class TIPSVariableValue
        
        ''' <summary>
        ''' Starts at 0. A reply without a ValueInteger element leaves it there, so a missing value
        ''' looks the same as a stored 0.
        ''' </summary>
        Private valueIntegerField As Integer
        
        Public Property ValueInteger() As Integer
            Get
                Return Me.valueIntegerField
            End Get
            Set
                Me.valueIntegerField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Uses the urn:UIPSTypes type namespace shared by the other data types. That namespace is
    ''' separate from urn:UIPSTypes-IIPSVariableManager, which the operations use for their request
    ''' and response elements.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:UIPSTypes")>  _
    Public Class TIPSVarProfile
    End Class
    
    ''' <summary>
    ''' This is the element type of the array sent by SetVariableProfileAssociations. The
    ''' SoapInclude on the service class names this type so the encoded serializer can map it.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:UIPSTypes")>  _
    Public Class TIPSValueAssociation
    End Class
    
    ''' <summary>
    ''' sender is the service instance, since OnCreateVariableOperationCompleted passes Me. e
    ''' carries the typed Result along with Error, Cancelled and UserState.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub CreateVariableCompletedEventHandler(ByVal sender As Object, ByVal e As CreateVariableCompletedEventArgs)
    
    ''' <summary>
    ''' Wraps the raw results array so a handler can read a typed Result. The constructor is Friend,
    ''' so only code in this assembly can build one; the code shown builds it in
    ''' OnCreateVariableOperationCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateVariableCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the same array reference that InvokeCompletedEventArgs.Results supplied; index 0
        ''' is the return element.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' exception, cancelled and userState go to the base class, which exposes them as Error,
        ''' Cancelled and UserState. results is kept here even when exception is set.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UShort
            Get
                ' RaiseExceptionIfNecessary throws before results is touched. It throws a
                ' TargetInvocationException wrapping Error when the call failed, and an
                ' InvalidOperationException when it was cancelled. A failed or cancelled call
                ' therefore never reaches results(0).
                Me.RaiseExceptionIfNecessary
                ' This is the same VB conversion as in the blocking CreateVariable, so both forms
                ' give the same UShort for the same reply, including 0 for Nothing.
                Return CType(Me.results(0),UShort)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub CreateVariableExCompletedEventHandler(ByVal sender As Object, ByVal e As CreateVariableExCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateVariableExCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result can be read any number of times. Each read repeats the check and the conversion,
        ''' and nothing is cached.
        ''' </summary>
        Public ReadOnly Property Result() As UShort
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UShort)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Operations with no return value use AsyncCompletedEventArgs directly. DeleteVariable
    ''' therefore has no args class of its own, and its handlers must inspect Error themselves.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub DeleteVariableCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub ReadVariableBooleanCompletedEventHandler(ByVal sender As Object, ByVal e As ReadVariableBooleanCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReadVariableBooleanCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' As in the blocking form, Nothing at index 0 would convert to False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub WriteVariableBooleanCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub ReadVariableIntegerCompletedEventHandler(ByVal sender As Object, ByVal e As ReadVariableIntegerCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReadVariableIntegerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Converts the boxed Integer. Reading Result after a failure throws at the check
                ' above, so this conversion runs only for a completed call.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub WriteVariableIntegerCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub ReadVariableFloatCompletedEventHandler(ByVal sender As Object, ByVal e As ReadVariableFloatCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReadVariableFloatCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' The boxed Double is returned as it is; no rounding is applied on the way to the
                ' handler.
                Return CType(Me.results(0),Double)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub WriteVariableFloatCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub ReadVariableStringCompletedEventHandler(ByVal sender As Object, ByVal e As ReadVariableStringCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReadVariableStringCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing stays Nothing through this CType, the same as in ReadVariableString.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub WriteVariableStringCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub ReadVariableStringExCompletedEventHandler(ByVal sender As Object, ByVal e As ReadVariableStringExCompletedEventArgs)
    
    ''' <summary>
    ''' This is the only args class here with two typed properties, because its operation both
    ''' returns a value and writes back one ByRef parameter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReadVariableStringExCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        ''' <summary>
        ''' Base64Encoded runs its own check, so reading just the flag of a failed or cancelled call
        ''' throws too.
        ''' </summary>
        Public ReadOnly Property Base64Encoded() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 1 follows the return value. It is the same position the blocking
                ' ReadVariableStringEx reads for its ByRef write-back.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub WriteVariableStringExCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetVariableIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableIDCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVariableIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UShort
            Get
                Me.RaiseExceptionIfNecessary
                ' The ID comes from the server unchecked, as in GetVariableID. A 0 here may be
                ' either a returned 0 or a Nothing converted by CType.
                Return CType(Me.results(0),UShort)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub VariableExistsCompletedEventHandler(ByVal sender As Object, ByVal e As VariableExistsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VariableExistsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing would convert to False, so a missing answer reads the same as a variable
                ' reported not to exist.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' CheckVariable has no return value, so its handler gets the base AsyncCompletedEventArgs and
    ''' learns the outcome from Error alone.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub CheckVariableCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetVariableCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVariableCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TIPSVariable
            Get
                Me.RaiseExceptionIfNecessary
                ' Reference conversion: the deserialized TIPSVariable, or Nothing, is handed over
                ' without a copy.
                Return CType(Me.results(0),TIPSVariable)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetVariablesCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariablesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVariablesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TIPSVariable()
            Get
                Me.RaiseExceptionIfNecessary
                ' The array the deserializer built is returned, not a copy. A handler that changes
                ' its elements therefore changes what later reads of Result return.
                Return CType(Me.results(0),TIPSVariable())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetVariableListCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVariableListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UShort()
            Get
                Me.RaiseExceptionIfNecessary
                ' Repeated reads of Result return the same UShort array instance, as with the
                ' other array results.
                Return CType(Me.results(0),UShort())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetVariableIDByNameCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableIDByNameCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVariableIDByNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UShort
            Get
                Me.RaiseExceptionIfNecessary
                ' Read the same way as GetVariableIDCompletedEventArgs; only the operation that
                ' produced the reply differs.
                Return CType(Me.results(0),UShort)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Like every operation without a return value, SetVariableCustomProfile reports through the
    ''' base AsyncCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SetVariableCustomProfileCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SetVariableCustomActionCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub CreateVariableProfileCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub DeleteVariableProfileCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SetVariableProfileTextCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SetVariableProfileValuesCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SetVariableProfileDigitsCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SetVariableProfileAssociationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SetVariableProfileAssociationsCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SetVariableProfileIconCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub VariableProfileExistsCompletedEventHandler(ByVal sender As Object, ByVal e As VariableProfileExistsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VariableProfileExistsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing at index 0 would convert to False, the same answer as a profile reported
                ' missing.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub CheckVariableProfileCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetVariableProfileCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableProfileCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVariableProfileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TIPSVarProfile
            Get
                Me.RaiseExceptionIfNecessary
                ' Reference conversion, as in GetVariableProfile: the result is the deserialized
                ' TIPSVarProfile or Nothing.
                Return CType(Me.results(0),TIPSVarProfile)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetVariableProfilesCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableProfilesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVariableProfilesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TIPSVarProfile()
            Get
                Me.RaiseExceptionIfNecessary
                ' An index 0 holding a different type would throw InvalidCastException here, after
                ' the check above has passed.
                Return CType(Me.results(0),TIPSVarProfile())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetVariableProfileListCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableProfileListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVariableProfileListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the names array itself, so repeated reads give the same instance.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetVariableProfileListByTypeCompletedEventHandler(ByVal sender As Object, ByVal e As GetVariableProfileListByTypeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVariableProfileListByTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The results array is stored without copying, so it is the same object that
        ''' InvokeCompletedEventArgs.Results referred to when the event was raised.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' This follows the same pattern as the other args classes: check first, then
                ' convert index 0, here to a String array of the names the server reported for the
                ' requested type.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
End Namespace
