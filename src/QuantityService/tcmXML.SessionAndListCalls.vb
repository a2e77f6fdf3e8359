' Calls a remote SOAP service to open and close sessions, read its version, and fetch lists of
' projects, units, calculations, cost groups, locations, spaces, groups and assembly quantity
' templates. Each operation is exposed three ways on the shared SoapHttpClientProtocol base. A
' blocking function packs its arguments into an object array in declared order, passes it to
' Invoke with the operation name, and casts element zero of the reply to the typed response. An
' Async pair starts the same operation through InvokeAsync: the short overload forwards with a
' Nothing user state, and the long one caches a per-operation completion delegate in a field and
' hands it over. When the call ends, the base class runs that private callback, which wraps the
' InvokeCompletedEventArgs into the operation's own event arguments and raises the matching event
' if a handler is attached; every operation from getProjectList onward also sends the
' RequestContextValue member as a SOAP header.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace QuantityService
    
    Partial Public Class tcmXML
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/createSessionWithCredentials", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function createSessionWithCredentials() As <System.Xml.Serialization.XmlElementAttribute("createSessionResult", IsNullable:=True)> CreateSessionResponse
            ' Invoke finds this method by the name string, reads its SOAP attributes to build and
            ' send the request, and returns the reply parts as an object array. New Object(-1) {}
            ' has upper bound -1 and therefore zero elements, which matches the empty parameter
            ' list. A SOAP fault from the service is thrown here as a SoapException instead of
            ' being returned.
            Dim results() As Object = Me.Invoke("createSessionWithCredentials", New Object(-1) {})
            ' Element zero holds the single return part. The return element is renamed to
            ' createSessionResult, the same element name createSession reads by default. Because
            ' that element is declared nullable, a nil reply arrives as Nothing and the cast
            ' passes it straight to the caller.
            Return CType(results(0), CreateSessionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub createSessionWithCredentialsAsync()
            ' The base class tracks pending asynchronous calls by their user state. Callers that
            ' need overlapping calls, or that want to target one call with CancelAsync, should use
            ' the overload that takes a distinct state object.
            Me.createSessionWithCredentialsAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub createSessionWithCredentialsAsync(ByVal userState As Object)
            ' The completion delegate is built on first use and then kept in its field, so later
            ' calls reuse it instead of creating a new delegate each time.
            If (Me.createSessionWithCredentialsOperationCompleted Is Nothing) Then
                Me.createSessionWithCredentialsOperationCompleted = AddressOf Me.OncreateSessionWithCredentialsOperationCompleted
            End If
            ' InvokeAsync returns immediately. It captures the caller's synchronization context,
            ' so the callback below, and with it the completed event, runs on the starting thread
            ' when that thread has a context (such as a UI thread), and on a pool thread
            ' otherwise.
            Me.InvokeAsync("createSessionWithCredentials", New Object(-1) {}, Me.createSessionWithCredentialsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this when the asynchronous request finishes, failed or was
        ''' cancelled. arg carries the InvokeCompletedEventArgs it built, and this method turns them
        ''' into the operation-specific event arguments.
        ''' </summary>
        Private Sub OncreateSessionWithCredentialsOperationCompleted(ByVal arg As Object)
            ' Testing the event's backing delegate skips all work when nobody is subscribed. In
            ' that case the outcome, including any error, is discarded.
            If (Not (Me.createSessionWithCredentialsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is the same object the caller passed to the long Async overload, so a
                ' handler can match this event to the request that caused it.
                RaiseEvent createSessionWithCredentialsCompleted(Me, New createSessionWithCredentialsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/createSession", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function createSession(ByVal UserName As String, ByVal Password As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> CreateSessionResponse
            ' Invoke maps array slots to the method's parameters by position. Swapping UserName
            ' and Password here would send each value under the other's element name.
            Dim results() As Object = Me.Invoke("createSession", New Object() {UserName, Password})
            ' No ElementName is given, so the wrapped return element takes the default of method
            ' name plus Result, createSessionResult. It is therefore read the same way as the
            ' reply of the parameterless variant above.
            Return CType(results(0), CreateSessionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub createSessionAsync(ByVal UserName As String, ByVal Password As String)
            ' Forwards with Nothing as the user state. Callers that start several logins at once
            ' need the overload that takes a userState.
            Me.createSessionAsync(UserName, Password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub createSessionAsync(ByVal UserName As String, ByVal Password As String, ByVal userState As Object)
            ' This is the same lazy one-time wiring as above. It uses its own field, so each
            ' operation's completion reaches only its own event.
            If (Me.createSessionOperationCompleted Is Nothing) Then
                Me.createSessionOperationCompleted = AddressOf Me.OncreateSessionOperationCompleted
            End If
            ' The two strings are copied into the argument array at this moment. Because strings
            ' are immutable, later changes to the caller's variables cannot alter the request
            ' already started.
            Me.InvokeAsync("createSession", New Object() {UserName, Password}, Me.createSessionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base class's completion data into createSessionCompletedEventArgs, which
        ''' takes the raw Results array whole.
        ''' </summary>
        Private Sub OncreateSessionOperationCompleted(ByVal arg As Object)
            If (Not (Me.createSessionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is set when the call failed, for example on a SOAP fault or a transport
                ' error. Cancelled is true after CancelAsync with this call's user state. Handlers
                ' should check both before reading any result.
                RaiseEvent createSessionCompleted(Me, New createSessionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first attribute argument becomes the SOAPAction of the request. Literal means the
        ''' body follows the schema without SOAP encoding, and Wrapped puts all parameters inside
        ''' one element named after the operation in the request namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/killSession", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub killSession(ByVal SessionID As String)
            ' killSession declares no return value, so the array Invoke returns is ignored. The
            ' call still blocks until the service replies, and a fault still throws.
            Me.Invoke("killSession", New Object() {SessionID})
        End Sub
        
        ''' <summary>
        ''' Forwards with Nothing as the user state, so only one such call should be pending at a
        ''' time through this overload.
        ''' </summary>
        Public Overloads Sub killSessionAsync(ByVal SessionID As String)
            Me.killSessionAsync(SessionID, Nothing)
        End Sub
        
        Public Overloads Sub killSessionAsync(ByVal SessionID As String, ByVal userState As Object)
            ' The killSession completion delegate is cached on first use, the same as the other
            ' operations.
            If (Me.killSessionOperationCompleted Is Nothing) Then
                Me.killSessionOperationCompleted = AddressOf Me.OnkillSessionOperationCompleted
            End If
            ' SessionID is the only argument. Because the operation has no result, Error and
            ' Cancelled are the only outcome a caller can observe.
            Me.InvokeAsync("killSession", New Object() {SessionID}, Me.killSessionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion hook for killSession. It differs from the others only in the type of event
        ''' arguments it builds.
        ''' </summary>
        Private Sub OnkillSessionOperationCompleted(ByVal arg As Object)
            If (Not (Me.killSessionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The plain AsyncCompletedEventArgs is used because there is no result to carry.
                ' invokeArgs.Results is never read here.
                RaiseEvent killSessionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getVersion has no SoapHeader attribute, so its request does not depend on the
        ''' RequestContextValue member. The session calls above have no such attribute either.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getVersion", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getVersion() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> VersionResponse
            ' The empty array again has zero elements, because its upper bound is -1.
            Dim results() As Object = Me.Invoke("getVersion", New Object(-1) {})
            ' Because the return element is nullable, a nil VersionResponse comes back as Nothing
            ' and must be checked before use.
            Return CType(results(0),VersionResponse)
        End Function
        
        Public Overloads Sub getVersionAsync()
            ' Forwards with Nothing as the user state.
            Me.getVersionAsync(Nothing)
        End Sub
        
        Public Overloads Sub getVersionAsync(ByVal userState As Object)
            ' getVersion keeps its own cached completion delegate, separate from those of the
            ' session calls.
            If (Me.getVersionOperationCompleted Is Nothing) Then
                Me.getVersionOperationCompleted = AddressOf Me.OngetVersionOperationCompleted
            End If
            ' No arguments are sent. The reply reaches subscribers only through
            ' getVersionCompleted.
            Me.InvokeAsync("getVersion", New Object(-1) {}, Me.getVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OngetVersionOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the version reply is dropped.
            If (Not (Me.getVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw results for getVersionCompleted, passing Error, Cancelled and
                ' UserState through unchanged.
                RaiseEvent getVersionCompleted(Me, New getVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SoapHeader attribute makes Invoke read the member named RequestContextValue at call
        ''' time and serialize it into the request header. The name is resolved by reflection, so it
        ''' must match that member exactly, and the header carries whatever value the member holds
        ''' when the call starts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getProjectList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectList(ByVal WithDetails As Boolean, ByVal ElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ProjectListResponse
            ' WithDetails is written as an XML boolean (true or false), and ElementFilter as its
            ' decimal text, so a value of 5 goes out as 5. Their order must match the declared
            ' parameters.
            Dim results() As Object = Me.Invoke("getProjectList", New Object() {WithDetails, ElementFilter})
            ' A nil ProjectListResponse reaches the caller as Nothing.
            Return CType(results(0),ProjectListResponse)
        End Function
        
        Public Overloads Sub getProjectListAsync(ByVal WithDetails As Boolean, ByVal ElementFilter As Integer)
            ' Forwards with Nothing as the user state.
            Me.getProjectListAsync(WithDetails, ElementFilter, Nothing)
        End Sub
        
        Public Overloads Sub getProjectListAsync(ByVal WithDetails As Boolean, ByVal ElementFilter As Integer, ByVal userState As Object)
            ' The completion delegate is created once per client instance and reused.
            If (Me.getProjectListOperationCompleted Is Nothing) Then
                Me.getProjectListOperationCompleted = AddressOf Me.OngetProjectListOperationCompleted
            End If
            ' The header from RequestContextValue is added to the asynchronous request in the same
            ' way as to the blocking one.
            Me.InvokeAsync("getProjectList", New Object() {WithDetails, ElementFilter}, Me.getProjectListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProjectListOperationCompleted(ByVal arg As Object)
            ' No handler means the project list is discarded.
            If (Not (Me.getProjectListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the raw results to getProjectListCompletedEventArgs.
                RaiseEvent getProjectListCompleted(Me, New getProjectListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes the two parameters of getProjectList plus a third Boolean,
        ''' ActiveProjectsOnly, appended at the end. It returns its own response type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getProjectList2", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectList2(ByVal WithDetails As Boolean, ByVal ElementFilter As Integer, ByVal ActiveProjectsOnly As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ProjectList2Response
            ' The argument order is WithDetails, ElementFilter, ActiveProjectsOnly. Invoke binds
            ' them by position, so this array must follow the signature exactly.
            Dim results() As Object = Me.Invoke("getProjectList2", New Object() {WithDetails, ElementFilter, ActiveProjectsOnly})
            ' A nil ProjectList2Response yields Nothing.
            Return CType(results(0),ProjectList2Response)
        End Function
        
        Public Overloads Sub getProjectList2Async(ByVal WithDetails As Boolean, ByVal ElementFilter As Integer, ByVal ActiveProjectsOnly As Boolean)
            ' Forwards with Nothing as the user state.
            Me.getProjectList2Async(WithDetails, ElementFilter, ActiveProjectsOnly, Nothing)
        End Sub
        
        Public Overloads Sub getProjectList2Async(ByVal WithDetails As Boolean, ByVal ElementFilter As Integer, ByVal ActiveProjectsOnly As Boolean, ByVal userState As Object)
            ' getProjectList2 caches its own completion delegate.
            If (Me.getProjectList2OperationCompleted Is Nothing) Then
                Me.getProjectList2OperationCompleted = AddressOf Me.OngetProjectList2OperationCompleted
            End If
            ' The same three values, in the same order, go to the asynchronous call.
            Me.InvokeAsync("getProjectList2", New Object() {WithDetails, ElementFilter, ActiveProjectsOnly}, Me.getProjectList2OperationCompleted, userState)
        End Sub
        
        Private Sub OngetProjectList2OperationCompleted(ByVal arg As Object)
            ' With no subscriber to getProjectList2Completed, the result is discarded.
            If (Not (Me.getProjectList2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the getProjectList2-specific event with the raw results, error flag and
                ' user state.
                RaiseEvent getProjectList2Completed(Me, New getProjectList2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation has no ElementFilter and takes a StatusFilterEnum in last position
        ''' instead. ActiveProjectsOnly moves from third place, as in getProjectList2, to second
        ''' place here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getProjectList3", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectList3(ByVal WithDetails As Boolean, ByVal ActiveProjectsOnly As Boolean, ByVal Status As StatusFilterEnum) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ProjectList3Response
            ' Code moving from getProjectList2 to this call must reorder its arguments.
            ' XmlSerializer writes the enum member by its name rather than its number.
            Dim results() As Object = Me.Invoke("getProjectList3", New Object() {WithDetails, ActiveProjectsOnly, Status})
            ' A nil ProjectList3Response comes back as Nothing.
            Return CType(results(0),ProjectList3Response)
        End Function
        
        Public Overloads Sub getProjectList3Async(ByVal WithDetails As Boolean, ByVal ActiveProjectsOnly As Boolean, ByVal Status As StatusFilterEnum)
            ' Forwards with Nothing as the user state.
            Me.getProjectList3Async(WithDetails, ActiveProjectsOnly, Status, Nothing)
        End Sub
        
        Public Overloads Sub getProjectList3Async(ByVal WithDetails As Boolean, ByVal ActiveProjectsOnly As Boolean, ByVal Status As StatusFilterEnum, ByVal userState As Object)
            ' The completion delegate for getProjectList3 is set up once.
            If (Me.getProjectList3OperationCompleted Is Nothing) Then
                Me.getProjectList3OperationCompleted = AddressOf Me.OngetProjectList3OperationCompleted
            End If
            ' The argument order here is the same as in the blocking getProjectList3.
            Me.InvokeAsync("getProjectList3", New Object() {WithDetails, ActiveProjectsOnly, Status}, Me.getProjectList3OperationCompleted, userState)
        End Sub
        
        Private Sub OngetProjectList3OperationCompleted(ByVal arg As Object)
            ' Nothing is raised if no handler is attached.
            If (Not (Me.getProjectList3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the results for getProjectList3Completed.
                RaiseEvent getProjectList3Completed(Me, New getProjectList3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getProjectUnits takes no parameters, but unlike getVersion it still sends the
        ''' RequestContextValue header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getProjectUnits", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectUnits() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ProjectUnitsResponse
            ' The zero-element array matches the empty signature, while the header attribute still
            ' applies.
            Dim results() As Object = Me.Invoke("getProjectUnits", New Object(-1) {})
            ' A nil ProjectUnitsResponse yields Nothing.
            Return CType(results(0),ProjectUnitsResponse)
        End Function
        
        Public Overloads Sub getProjectUnitsAsync()
            ' Forwards with Nothing as the user state.
            Me.getProjectUnitsAsync(Nothing)
        End Sub
        
        Public Overloads Sub getProjectUnitsAsync(ByVal userState As Object)
            ' The getProjectUnits completion delegate is cached on first use.
            If (Me.getProjectUnitsOperationCompleted Is Nothing) Then
                Me.getProjectUnitsOperationCompleted = AddressOf Me.OngetProjectUnitsOperationCompleted
            End If
            ' Starts the header-bearing, parameterless call without blocking.
            Me.InvokeAsync("getProjectUnits", New Object(-1) {}, Me.getProjectUnitsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProjectUnitsOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the units result is dropped.
            If (Not (Me.getProjectUnitsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getProjectUnitsCompleted with the raw results.
                RaiseEvent getProjectUnitsCompleted(Me, New getProjectUnitsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getProjectCalculationList sends ElementFilter as its only parameter, together with the
        ''' header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getProjectCalculationList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectCalculationList(ByVal ElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ProjectCalculationListResponse
            ' ElementFilter is boxed as the single array element.
            Dim results() As Object = Me.Invoke("getProjectCalculationList", New Object() {ElementFilter})
            ' A nil ProjectCalculationListResponse yields Nothing.
            Return CType(results(0),ProjectCalculationListResponse)
        End Function
        
        Public Overloads Sub getProjectCalculationListAsync(ByVal ElementFilter As Integer)
            ' Forwards with Nothing as the user state.
            Me.getProjectCalculationListAsync(ElementFilter, Nothing)
        End Sub
        
        Public Overloads Sub getProjectCalculationListAsync(ByVal ElementFilter As Integer, ByVal userState As Object)
            ' The calculation-list completion delegate is created once.
            If (Me.getProjectCalculationListOperationCompleted Is Nothing) Then
                Me.getProjectCalculationListOperationCompleted = AddressOf Me.OngetProjectCalculationListOperationCompleted
            End If
            ' Starts the call with the single filter argument.
            Me.InvokeAsync("getProjectCalculationList", New Object() {ElementFilter}, Me.getProjectCalculationListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProjectCalculationListOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the result is discarded.
            If (Not (Me.getProjectCalculationListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getProjectCalculationListCompleted.
                RaiseEvent getProjectCalculationListCompleted(Me, New getProjectCalculationListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getCostGroupList sends no parameters, only the RequestContextValue header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getCostGroupList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCostGroupList() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> CostGroupListResponse
            ' Zero arguments are sent, because the upper bound of -1 gives an empty array.
            Dim results() As Object = Me.Invoke("getCostGroupList", New Object(-1) {})
            ' A nil CostGroupListResponse yields Nothing.
            Return CType(results(0),CostGroupListResponse)
        End Function
        
        Public Overloads Sub getCostGroupListAsync()
            ' Forwards with Nothing as the user state.
            Me.getCostGroupListAsync(Nothing)
        End Sub
        
        Public Overloads Sub getCostGroupListAsync(ByVal userState As Object)
            ' The cost-group completion delegate is cached on first use.
            If (Me.getCostGroupListOperationCompleted Is Nothing) Then
                Me.getCostGroupListOperationCompleted = AddressOf Me.OngetCostGroupListOperationCompleted
            End If
            ' Starts the parameterless, header-bearing call.
            Me.InvokeAsync("getCostGroupList", New Object(-1) {}, Me.getCostGroupListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCostGroupListOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the cost groups are discarded.
            If (Not (Me.getCostGroupListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getCostGroupListCompleted with the raw results.
                RaiseEvent getCostGroupListCompleted(Me, New getCostGroupListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getLocationList takes ElementFilter. Its second version below drops that parameter, the
        ''' reverse of getProjectList2, which adds one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getLocationList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLocationList(ByVal ElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> LocationListResponse
            ' ElementFilter is the only element of the array.
            Dim results() As Object = Me.Invoke("getLocationList", New Object() {ElementFilter})
            ' A nil LocationListResponse yields Nothing.
            Return CType(results(0),LocationListResponse)
        End Function
        
        Public Overloads Sub getLocationListAsync(ByVal ElementFilter As Integer)
            ' Forwards with Nothing as the user state.
            Me.getLocationListAsync(ElementFilter, Nothing)
        End Sub
        
        Public Overloads Sub getLocationListAsync(ByVal ElementFilter As Integer, ByVal userState As Object)
            ' The location-list completion delegate is set once.
            If (Me.getLocationListOperationCompleted Is Nothing) Then
                Me.getLocationListOperationCompleted = AddressOf Me.OngetLocationListOperationCompleted
            End If
            ' Starts the call with the filter value.
            Me.InvokeAsync("getLocationList", New Object() {ElementFilter}, Me.getLocationListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetLocationListOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result is dropped.
            If (Not (Me.getLocationListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getLocationListCompleted.
                RaiseEvent getLocationListCompleted(Me, New getLocationListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getLocationList2 takes no arguments at all and returns its own LocationList2Response
        ''' type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getLocationList2", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLocationList2() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> LocationList2Response
            ' Sends an empty argument array, since New Object(-1) {} has no elements.
            Dim results() As Object = Me.Invoke("getLocationList2", New Object(-1) {})
            ' A nil LocationList2Response yields Nothing.
            Return CType(results(0),LocationList2Response)
        End Function
        
        Public Overloads Sub getLocationList2Async()
            ' Forwards with Nothing as the user state.
            Me.getLocationList2Async(Nothing)
        End Sub
        
        Public Overloads Sub getLocationList2Async(ByVal userState As Object)
            ' getLocationList2 has its own cached completion delegate.
            If (Me.getLocationList2OperationCompleted Is Nothing) Then
                Me.getLocationList2OperationCompleted = AddressOf Me.OngetLocationList2OperationCompleted
            End If
            ' Starts the parameterless call.
            Me.InvokeAsync("getLocationList2", New Object(-1) {}, Me.getLocationList2OperationCompleted, userState)
        End Sub
        
        Private Sub OngetLocationList2OperationCompleted(ByVal arg As Object)
            ' The result is discarded when no handler is attached.
            If (Not (Me.getLocationList2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getLocationList2Completed.
                RaiseEvent getLocationList2Completed(Me, New getLocationList2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getSpaceList follows the single-ElementFilter form of getLocationList and
        ''' getProjectCalculationList.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getSpaceList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSpaceList(ByVal ElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> SpaceListResponse
            ' ElementFilter is sent as the one argument.
            Dim results() As Object = Me.Invoke("getSpaceList", New Object() {ElementFilter})
            ' A nil SpaceListResponse yields Nothing.
            Return CType(results(0),SpaceListResponse)
        End Function
        
        Public Overloads Sub getSpaceListAsync(ByVal ElementFilter As Integer)
            ' Forwards with Nothing as the user state.
            Me.getSpaceListAsync(ElementFilter, Nothing)
        End Sub
        
        Public Overloads Sub getSpaceListAsync(ByVal ElementFilter As Integer, ByVal userState As Object)
            ' The space-list completion delegate is cached on first use.
            If (Me.getSpaceListOperationCompleted Is Nothing) Then
                Me.getSpaceListOperationCompleted = AddressOf Me.OngetSpaceListOperationCompleted
            End If
            ' Starts the call with the filter value.
            Me.InvokeAsync("getSpaceList", New Object() {ElementFilter}, Me.getSpaceListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetSpaceListOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without a subscriber.
            If (Not (Me.getSpaceListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getSpaceListCompleted.
                RaiseEvent getSpaceListCompleted(Me, New getSpaceListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getGroupList puts a string, GroupCategory, before ElementFilter. It is the only list
        ''' call in this class with a leading string parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getGroupList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getGroupList(ByVal GroupCategory As String, ByVal ElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> GroupListResponse
            ' GroupCategory goes first and ElementFilter second. Reversing them would fail the
            ' positional match against the declared String and Integer parameters.
            Dim results() As Object = Me.Invoke("getGroupList", New Object() {GroupCategory, ElementFilter})
            ' A nil GroupListResponse yields Nothing.
            Return CType(results(0),GroupListResponse)
        End Function
        
        Public Overloads Sub getGroupListAsync(ByVal GroupCategory As String, ByVal ElementFilter As Integer)
            ' Forwards with Nothing as the user state.
            Me.getGroupListAsync(GroupCategory, ElementFilter, Nothing)
        End Sub
        
        Public Overloads Sub getGroupListAsync(ByVal GroupCategory As String, ByVal ElementFilter As Integer, ByVal userState As Object)
            ' The group-list completion delegate is set once.
            If (Me.getGroupListOperationCompleted Is Nothing) Then
                Me.getGroupListOperationCompleted = AddressOf Me.OngetGroupListOperationCompleted
            End If
            ' Starts the call with the category and the filter, in declared order.
            Me.InvokeAsync("getGroupList", New Object() {GroupCategory, ElementFilter}, Me.getGroupListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetGroupListOperationCompleted(ByVal arg As Object)
            ' Without a handler, the group list is dropped.
            If (Not (Me.getGroupListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getGroupListCompleted.
                RaiseEvent getGroupListCompleted(Me, New getGroupListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes an AssemblyQuantityTemplateTypeEnum followed by ElementFilter, and
        ''' returns the template list for that type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getAssemblyQuantityTemplateList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAssemblyQuantityTemplateList(ByVal AssemblyTemplateType As AssemblyQuantityTemplateTypeEnum, ByVal ElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> AssemblyQuantityTemplateListResponse
            ' The enum is written by name through XmlSerializer, and ElementFilter follows as an
            ' integer.
            Dim results() As Object = Me.Invoke("getAssemblyQuantityTemplateList", New Object() {AssemblyTemplateType, ElementFilter})
            ' A nil AssemblyQuantityTemplateListResponse yields Nothing.
            Return CType(results(0),AssemblyQuantityTemplateListResponse)
        End Function
        
        Public Overloads Sub getAssemblyQuantityTemplateListAsync(ByVal AssemblyTemplateType As AssemblyQuantityTemplateTypeEnum, ByVal ElementFilter As Integer)
            ' Forwards with Nothing as the user state.
            Me.getAssemblyQuantityTemplateListAsync(AssemblyTemplateType, ElementFilter, Nothing)
        End Sub
        
        Public Overloads Sub getAssemblyQuantityTemplateListAsync(ByVal AssemblyTemplateType As AssemblyQuantityTemplateTypeEnum, ByVal ElementFilter As Integer, ByVal userState As Object)
            ' The assembly-template completion delegate is cached on first use.
            If (Me.getAssemblyQuantityTemplateListOperationCompleted Is Nothing) Then
                Me.getAssemblyQuantityTemplateListOperationCompleted = AddressOf Me.OngetAssemblyQuantityTemplateListOperationCompleted
            End If
            ' Starts the call with the enum and the filter, in declared order.
            Me.InvokeAsync("getAssemblyQuantityTemplateList", New Object() {AssemblyTemplateType, ElementFilter}, Me.getAssemblyQuantityTemplateListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetAssemblyQuantityTemplateListOperationCompleted(ByVal arg As Object)
            ' If there is no subscriber, the result is discarded.
            If (Not (Me.getAssemblyQuantityTemplateListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getAssemblyQuantityTemplateListCompleted.
                RaiseEvent getAssemblyQuantityTemplateListCompleted(Me, New getAssemblyQuantityTemplateListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes three values: a ParentAssemblyTypeEnum, the parent's ID as a
        ''' string, and ElementFilter. Together they select the child templates of one parent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getChildAssemblyQuantityTemplateList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChildAssemblyQuantityTemplateList(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ChildAssemblyQuantityTemplateListResponse
            ' The argument order is parent type, parent ID, then filter. The array positions must
            ' follow the signature, because Invoke binds by position.
            Dim results() As Object = Me.Invoke("getChildAssemblyQuantityTemplateList", New Object() {ParentAssemblyTemplateType, ParentAssemblyTemplateID, ElementFilter})
            ' A nil ChildAssemblyQuantityTemplateListResponse reaches the caller as Nothing.
            Return CType(results(0),ChildAssemblyQuantityTemplateListResponse)
        End Function
        
        Public Overloads Sub getChildAssemblyQuantityTemplateListAsync(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ElementFilter As Integer)
            ' Forwards with Nothing as the user state.
            Me.getChildAssemblyQuantityTemplateListAsync(ParentAssemblyTemplateType, ParentAssemblyTemplateID, ElementFilter, Nothing)
        End Sub
        
        Public Overloads Sub getChildAssemblyQuantityTemplateListAsync(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ElementFilter As Integer, ByVal userState As Object)
            ' The child-template completion delegate is created once per client.
            If (Me.getChildAssemblyQuantityTemplateListOperationCompleted Is Nothing) Then
                Me.getChildAssemblyQuantityTemplateListOperationCompleted = AddressOf Me.OngetChildAssemblyQuantityTemplateListOperationCompleted
            End If
            ' Starts the call with the same three values, in the same order as the blocking form.
            Me.InvokeAsync("getChildAssemblyQuantityTemplateList", New Object() {ParentAssemblyTemplateType, ParentAssemblyTemplateID, ElementFilter}, Me.getChildAssemblyQuantityTemplateListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetChildAssemblyQuantityTemplateListOperationCompleted(ByVal arg As Object)
            ' Without a handler, the child template list is discarded.
            If (Not (Me.getChildAssemblyQuantityTemplateListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getChildAssemblyQuantityTemplateListCompleted, passing the raw results,
                ' error, cancel flag and user state unchanged.
                RaiseEvent getChildAssemblyQuantityTemplateListCompleted(Me, New getChildAssemblyQuantityTemplateListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
