' Wraps a set of remote SOAP operations as methods of an HTTP client proxy, covering assembly and
' item quantities, external data, schedule locks and template libraries. Each operation gets a
' blocking method, two asynchronous starter overloads and a private completion handler. The
' blocking method packs its arguments into an object array in signature order, passes it with the
' operation name to the inherited Invoke, and casts the first returned element to the response
' type. The asynchronous path sends the same array through InvokeAsync with a per-operation
' callback delegate that is created on first use. That callback converts the framework's
' completion data into a typed Completed event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace QuantityService
    
    Partial Public Class tcmXML
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' SoapHeader names the RequestContextValue member, so whatever that member holds at call
        ''' time is serialized into the SOAP header of every request to this operation.
        ''' SoapDocumentMethod fixes the SOAPAction URI and the request and response namespaces.
        ''' Wrapped style puts each parameter as a child element of a wrapper element named after
        ''' the operation, and Literal use omits SOAP-encoding type attributes. IsNullable on the
        ''' return type lets an xsi:nil response element come back as Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getChildAssemblyQuantityList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChildAssemblyQuantityList(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ChildAssemblyQuantityListResponse
            ' Invoke finds this method's serialization metadata by the name string, so the string
            ' must match the method name exactly. The array order must match the parameter order,
            ' because values are mapped to elements by position, not by name. Here the enum comes
            ' first and the ID second, so the array is {type, ID, template filter, instance
            ' filter}. A SOAP fault or transport failure throws from Invoke and never reaches the
            ' cast.
            Dim results() As Object = Me.Invoke("getChildAssemblyQuantityList", New Object() {ParentAssemblyTemplateType, ParentAssemblyTemplateID, TemplateElementFilter, InstanceElementFilter})
            ' Element 0 of the result array holds the deserialized return value. When the server
            ' returns a nil element, it is Nothing and the cast passes Nothing to the caller, so
            ' callers must check the result before using it.
            Return CType(results(0),ChildAssemblyQuantityListResponse)
        End Function
        
        ''' <summary>
        ''' Forwards with a userState of Nothing. The completion event still fires, but handlers
        ''' cannot tell overlapping calls apart by their state.
        ''' </summary>
        Public Overloads Sub getChildAssemblyQuantityListAsync(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer)
            Me.getChildAssemblyQuantityListAsync(ParentAssemblyTemplateType, ParentAssemblyTemplateID, TemplateElementFilter, InstanceElementFilter, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels untouched to the completed event's UserState. It is also the key that
        ''' the inherited CancelAsync(userState) uses to cancel this specific call.
        ''' </summary>
        Public Overloads Sub getChildAssemblyQuantityListAsync(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer, ByVal userState As Object)
            ' The callback delegate is created only on the first asynchronous call and is reused
            ' by every later call of this operation. The delegate field stays non-Nothing from
            ' then on.
            If (Me.getChildAssemblyQuantityListOperationCompleted Is Nothing) Then
                Me.getChildAssemblyQuantityListOperationCompleted = AddressOf Me.OngetChildAssemblyQuantityListOperationCompleted
            End If
            ' InvokeAsync returns at once. When the response arrives, it calls the delegate
            ' through the synchronization context captured at the start, so in a UI application
            ' the handler runs on the thread that started the call.
            Me.InvokeAsync("getChildAssemblyQuantityList", New Object() {ParentAssemblyTemplateType, ParentAssemblyTemplateID, TemplateElementFilter, InstanceElementFilter}, Me.getChildAssemblyQuantityListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion data from InvokeAsync as Object, because SendOrPostCallback has
        ''' a single Object parameter.
        ''' </summary>
        Private Sub OngetChildAssemblyQuantityListOperationCompleted(ByVal arg As Object)
            ' getChildAssemblyQuantityListCompletedEvent is the hidden field Visual Basic creates
            ' to back the getChildAssemblyQuantityListCompleted event. When it is Nothing, no
            ' handler is attached, so the result is dropped without building any event arguments.
            If (Not (Me.getChildAssemblyQuantityListCompletedEvent) Is Nothing) Then
                ' InvokeAsync always passes InvokeCompletedEventArgs here, so the cast does not
                ' fail for callbacks coming from this class.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is handed over, so the event-args type reads the
                ' response from its first element. Error and Cancelled are passed along, so a
                ' failed or cancelled call still raises the event instead of throwing on a worker
                ' thread.
                RaiseEvent getChildAssemblyQuantityListCompleted(Me, New getChildAssemblyQuantityListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same header, namespace and binding settings as the other operations. Only the SOAPAction
        ''' URI and the wrapper element name differ. The AssemblyTypeEnum argument is written by the
        ''' XmlSerializer as an XML enum name rather than a number, so a value cast from an integer
        ''' that matches no member fails during serialization.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getAssemblyQuantityList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAssemblyQuantityList(ByVal AssemblyType As AssemblyTypeEnum, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> AssemblyQuantityListResponse
            ' Three positional values: {assembly type, template filter, instance filter}. The two
            ' filters are both Integer, so swapping them compiles but sends each value in the
            ' other's element.
            Dim results() As Object = Me.Invoke("getAssemblyQuantityList", New Object() {AssemblyType, TemplateElementFilter, InstanceElementFilter})
            ' A nil response element yields Nothing here rather than an empty list object.
            Return CType(results(0),AssemblyQuantityListResponse)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState to the four-argument form.
        ''' </summary>
        Public Overloads Sub getAssemblyQuantityListAsync(ByVal AssemblyType As AssemblyTypeEnum, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer)
            Me.getAssemblyQuantityListAsync(AssemblyType, TemplateElementFilter, InstanceElementFilter, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shares the one lazily created delegate with every other call of getAssemblyQuantityList
        ''' on this instance.
        ''' </summary>
        Public Overloads Sub getAssemblyQuantityListAsync(ByVal AssemblyType As AssemblyTypeEnum, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer, ByVal userState As Object)
            If (Me.getAssemblyQuantityListOperationCompleted Is Nothing) Then
                Me.getAssemblyQuantityListOperationCompleted = AddressOf Me.OngetAssemblyQuantityListOperationCompleted
            End If
            ' The argument array is built exactly as in the blocking call, so a change to the
            ' parameter order must be made in both places.
            Me.InvokeAsync("getAssemblyQuantityList", New Object() {AssemblyType, TemplateElementFilter, InstanceElementFilter}, Me.getAssemblyQuantityListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per asynchronous getAssemblyQuantityList call, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Private Sub OngetAssemblyQuantityListOperationCompleted(ByVal arg As Object)
            ' Skips all work when getAssemblyQuantityListCompleted has no subscribers. Because the
            ' result is not kept anywhere else, it is then lost.
            If (Not (Me.getAssemblyQuantityListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event carries the raw Results array plus Error, Cancelled and the caller's
                ' userState.
                RaiseEvent getAssemblyQuantityListCompleted(Me, New getAssemblyQuantityListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The response is declared nullable like the others. The argument list mixes two enum
        ''' types, AssemblyTemplateTypeEnum and ParentAssemblyTypeEnum, which are distinct types and
        ''' are not interchangeable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getAssemblyInstanceList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAssemblyInstanceList(ByVal AssemblyTemplateID As String, ByVal AssemblyTemplateType As AssemblyTemplateTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> AssemblyInstanceListResponse
            ' Order here is ID then type for the assembly, followed by ID then type for the
            ' parent. This is the reverse of getChildAssemblyQuantityList, which puts the parent
            ' type before the parent ID. The array must follow this method's own signature.
            Dim results() As Object = Me.Invoke("getAssemblyInstanceList", New Object() {AssemblyTemplateID, AssemblyTemplateType, ParentAssemblyTemplateID, ParentAssemblyTemplateType, ElementFilter})
            ' The cast targets AssemblyInstanceListResponse. Any other object in element 0 would
            ' throw InvalidCastException, but the XmlSerializer only produces the declared return
            ' type.
            Return CType(results(0),AssemblyInstanceListResponse)
        End Function
        
        ''' <summary>
        ''' Forwards all five values unchanged and adds Nothing as userState.
        ''' </summary>
        Public Overloads Sub getAssemblyInstanceListAsync(ByVal AssemblyTemplateID As String, ByVal AssemblyTemplateType As AssemblyTemplateTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ElementFilter As Integer)
            Me.getAssemblyInstanceListAsync(AssemblyTemplateID, AssemblyTemplateType, ParentAssemblyTemplateID, ParentAssemblyTemplateType, ElementFilter, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each call with a distinct userState can be tracked separately in the completed event.
        ''' </summary>
        Public Overloads Sub getAssemblyInstanceListAsync(ByVal AssemblyTemplateID As String, ByVal AssemblyTemplateType As AssemblyTemplateTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ElementFilter As Integer, ByVal userState As Object)
            ' Lazy creation of the callback delegate for this operation. The delegate field is
            ' separate from those of the other operations, so each operation raises its own event.
            If (Me.getAssemblyInstanceListOperationCompleted Is Nothing) Then
                Me.getAssemblyInstanceListOperationCompleted = AddressOf Me.OngetAssemblyInstanceListOperationCompleted
            End If
            ' Same five-element array as the blocking call, in the same order.
            Me.InvokeAsync("getAssemblyInstanceList", New Object() {AssemblyTemplateID, AssemblyTemplateType, ParentAssemblyTemplateID, ParentAssemblyTemplateType, ElementFilter}, Me.getAssemblyInstanceListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getAssemblyInstanceList. It only forwards data and does not
        ''' inspect the response.
        ''' </summary>
        Private Sub OngetAssemblyInstanceListOperationCompleted(ByVal arg As Object)
            ' The hidden backing field of getAssemblyInstanceListCompleted is Nothing when no
            ' handler is attached.
            If (Not (Me.getAssemblyInstanceListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors arrive through the Error property of the event arguments, not as thrown
                ' exceptions.
                RaiseEvent getAssemblyInstanceListCompleted(Me, New getAssemblyInstanceListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getAssemblyInstance takes exactly the same parameters as getAssemblyInstanceList but
        ''' maps to a different SOAPAction and wrapper element, and returns a single
        ''' AssemblyResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getAssemblyInstance", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAssemblyInstance(ByVal AssemblyTemplateID As String, ByVal AssemblyTemplateType As AssemblyTemplateTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> AssemblyResponse
            ' The argument array matches getAssemblyInstanceList position for position. Only the
            ' operation name string and the response cast differ.
            Dim results() As Object = Me.Invoke("getAssemblyInstance", New Object() {AssemblyTemplateID, AssemblyTemplateType, ParentAssemblyTemplateID, ParentAssemblyTemplateType, ElementFilter})
            ' Nothing is returned when the server sends a nil element, for example if no instance
            ' matches.
            Return CType(results(0),AssemblyResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub getAssemblyInstanceAsync(ByVal AssemblyTemplateID As String, ByVal AssemblyTemplateType As AssemblyTemplateTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ElementFilter As Integer)
            Me.getAssemblyInstanceAsync(AssemblyTemplateID, AssemblyTemplateType, ParentAssemblyTemplateID, ParentAssemblyTemplateType, ElementFilter, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is echoed back in the completed event. Reusing one object for overlapping
        ''' calls makes them indistinguishable in the handler.
        ''' </summary>
        Public Overloads Sub getAssemblyInstanceAsync(ByVal AssemblyTemplateID As String, ByVal AssemblyTemplateType As AssemblyTemplateTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ElementFilter As Integer, ByVal userState As Object)
            If (Me.getAssemblyInstanceOperationCompleted Is Nothing) Then
                ' The delegate points at this class's own handler, which is the only path by which
                ' getAssemblyInstanceCompleted is raised.
                Me.getAssemblyInstanceOperationCompleted = AddressOf Me.OngetAssemblyInstanceOperationCompleted
            End If
            ' Returns immediately. The response is delivered only through the completion handler.
            Me.InvokeAsync("getAssemblyInstance", New Object() {AssemblyTemplateID, AssemblyTemplateType, ParentAssemblyTemplateID, ParentAssemblyTemplateType, ElementFilter}, Me.getAssemblyInstanceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the framework's completion data into getAssemblyInstanceCompletedEventArgs.
        ''' </summary>
        Private Sub OngetAssemblyInstanceOperationCompleted(ByVal arg As Object)
            ' No subscriber means no event arguments are built.
            If (Not (Me.getAssemblyInstanceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The response sits in the first element of Results, which the event-args type
                ' receives whole.
                RaiseEvent getAssemblyInstanceCompleted(Me, New getAssemblyInstanceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses its own ChildItemAssemblyTemplateTypeEnum for the template type, distinct from the
        ''' enums used by the assembly operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getChildItemQuantityList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChildItemQuantityList(ByVal AssemblyTemplateType As ChildItemAssemblyTemplateTypeEnum, ByVal AssemblyTemplateID As String, ByVal LocationID As String, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ChildItemQuantityListResponse
            ' Five positional values: type, template ID, location ID, then the template and
            ' instance filters. The two strings and the two integers can each be swapped without a
            ' compile error, so their order must be checked against the signature.
            Dim results() As Object = Me.Invoke("getChildItemQuantityList", New Object() {AssemblyTemplateType, AssemblyTemplateID, LocationID, TemplateElementFilter, InstanceElementFilter})
            ' Element 0 is the deserialized ChildItemQuantityListResponse, or Nothing for a nil
            ' element.
            Return CType(results(0),ChildItemQuantityListResponse)
        End Function
        
        ''' <summary>
        ''' Adds Nothing as userState and delegates to the six-argument overload.
        ''' </summary>
        Public Overloads Sub getChildItemQuantityListAsync(ByVal AssemblyTemplateType As ChildItemAssemblyTemplateTypeEnum, ByVal AssemblyTemplateID As String, ByVal LocationID As String, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer)
            Me.getChildItemQuantityListAsync(AssemblyTemplateType, AssemblyTemplateID, LocationID, TemplateElementFilter, InstanceElementFilter, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getChildItemQuantityList without blocking the caller.
        ''' </summary>
        Public Overloads Sub getChildItemQuantityListAsync(ByVal AssemblyTemplateType As ChildItemAssemblyTemplateTypeEnum, ByVal AssemblyTemplateID As String, ByVal LocationID As String, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer, ByVal userState As Object)
            If (Me.getChildItemQuantityListOperationCompleted Is Nothing) Then
                ' Created once per proxy instance, then reused for every later asynchronous
                ' getChildItemQuantityList call.
                Me.getChildItemQuantityListOperationCompleted = AddressOf Me.OngetChildItemQuantityListOperationCompleted
            End If
            ' Argument order is identical to the blocking call.
            Me.InvokeAsync("getChildItemQuantityList", New Object() {AssemblyTemplateType, AssemblyTemplateID, LocationID, TemplateElementFilter, InstanceElementFilter}, Me.getChildItemQuantityListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for getChildItemQuantityList completion.
        ''' </summary>
        Private Sub OngetChildItemQuantityListOperationCompleted(ByVal arg As Object)
            ' Tests the backing field of getChildItemQuantityListCompleted, so no work is done
            ' when nothing listens.
            If (Not (Me.getChildItemQuantityListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the full Results array together with Error, Cancelled and UserState.
                RaiseEvent getChildItemQuantityListCompleted(Me, New getChildItemQuantityListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parent type here is ParentAssemblyTemplateTypeEnum, not the ParentAssemblyTypeEnum
        ''' taken by getChildAssemblyQuantityList. Values of one enum cannot be passed for the other
        ''' without a cast, and the two may serialize to different names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getChildItemQuantityTemplateList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChildItemQuantityTemplateList(ByVal ParentAssemblyTemplateType As ParentAssemblyTemplateTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ChildItemQuantityTemplateListResponse
            ' Three values: {parent type, parent ID, element filter}.
            Dim results() As Object = Me.Invoke("getChildItemQuantityTemplateList", New Object() {ParentAssemblyTemplateType, ParentAssemblyTemplateID, ElementFilter})
            ' Returns Nothing when the response element is nil.
            Return CType(results(0),ChildItemQuantityTemplateListResponse)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getChildItemQuantityTemplateListAsync(ByVal ParentAssemblyTemplateType As ParentAssemblyTemplateTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ElementFilter As Integer)
            Me.getChildItemQuantityTemplateListAsync(ParentAssemblyTemplateType, ParentAssemblyTemplateID, ElementFilter, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getChildItemQuantityTemplateList asynchronously.
        ''' </summary>
        Public Overloads Sub getChildItemQuantityTemplateListAsync(ByVal ParentAssemblyTemplateType As ParentAssemblyTemplateTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ElementFilter As Integer, ByVal userState As Object)
            If (Me.getChildItemQuantityTemplateListOperationCompleted Is Nothing) Then
                ' Lazy, one-time creation of this operation's callback delegate.
                Me.getChildItemQuantityTemplateListOperationCompleted = AddressOf Me.OngetChildItemQuantityTemplateListOperationCompleted
            End If
            ' Array order mirrors the blocking method.
            Me.InvokeAsync("getChildItemQuantityTemplateList", New Object() {ParentAssemblyTemplateType, ParentAssemblyTemplateID, ElementFilter}, Me.getChildItemQuantityTemplateListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getChildItemQuantityTemplateList.
        ''' </summary>
        Private Sub OngetChildItemQuantityTemplateListOperationCompleted(ByVal arg As Object)
            ' Skipped when getChildItemQuantityTemplateListCompleted has no handler.
            If (Not (Me.getChildItemQuantityTemplateListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are handed through for the subscriber to check before
                ' reading the result.
                RaiseEvent getChildItemQuantityTemplateListCompleted(Me, New getChildItemQuantityTemplateListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a single integer filter and no identifiers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getItemQuantityTemplateList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getItemQuantityTemplateList(ByVal ElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ItemQuantityTemplateListResponse
            ' A one-element array: calling with 5 sends {5}, which becomes the only child of the
            ' wrapper element.
            Dim results() As Object = Me.Invoke("getItemQuantityTemplateList", New Object() {ElementFilter})
            ' Casts element 0 to ItemQuantityTemplateListResponse.
            Return CType(results(0),ItemQuantityTemplateListResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub getItemQuantityTemplateListAsync(ByVal ElementFilter As Integer)
            Me.getItemQuantityTemplateListAsync(ElementFilter, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState is returned in the getItemQuantityTemplateListCompleted arguments.
        ''' </summary>
        Public Overloads Sub getItemQuantityTemplateListAsync(ByVal ElementFilter As Integer, ByVal userState As Object)
            If (Me.getItemQuantityTemplateListOperationCompleted Is Nothing) Then
                ' Delegate created once on first use and then kept.
                Me.getItemQuantityTemplateListOperationCompleted = AddressOf Me.OngetItemQuantityTemplateListOperationCompleted
            End If
            ' Sends the same one-element array as the blocking method.
            Me.InvokeAsync("getItemQuantityTemplateList", New Object() {ElementFilter}, Me.getItemQuantityTemplateListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getItemQuantityTemplateList.
        ''' </summary>
        Private Sub OngetItemQuantityTemplateListOperationCompleted(ByVal arg As Object)
            ' Backing-field test. Nothing means no handler is attached.
            If (Not (Me.getItemQuantityTemplateListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps Results, Error, Cancelled and UserState for subscribers.
                RaiseEvent getItemQuantityTemplateListCompleted(Me, New getItemQuantityTemplateListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Location-scoped item query with separate template and instance filters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getItemList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getItemList(ByVal LocationID As String, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ItemListResponse
            ' Order is {location ID, template filter, instance filter}. Swapping the two integer
            ' filters compiles but changes which element each value fills.
            Dim results() As Object = Me.Invoke("getItemList", New Object() {LocationID, TemplateElementFilter, InstanceElementFilter})
            ' Element 0 holds the ItemListResponse, or Nothing for a nil element.
            Return CType(results(0),ItemListResponse)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getItemListAsync(ByVal LocationID As String, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer)
            Me.getItemListAsync(LocationID, TemplateElementFilter, InstanceElementFilter, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getItemList asynchronously.
        ''' </summary>
        Public Overloads Sub getItemListAsync(ByVal LocationID As String, ByVal TemplateElementFilter As Integer, ByVal InstanceElementFilter As Integer, ByVal userState As Object)
            If (Me.getItemListOperationCompleted Is Nothing) Then
                ' One delegate per operation, created on the first asynchronous call.
                Me.getItemListOperationCompleted = AddressOf Me.OngetItemListOperationCompleted
            End If
            ' Same positional array as the blocking call.
            Me.InvokeAsync("getItemList", New Object() {LocationID, TemplateElementFilter, InstanceElementFilter}, Me.getItemListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getItemList.
        ''' </summary>
        Private Sub OngetItemListOperationCompleted(ByVal arg As Object)
            ' Returns early when getItemListCompleted has no subscribers.
            If (Not (Me.getItemListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The caller's userState comes back unchanged in the event arguments.
                RaiseEvent getItemListCompleted(Me, New getItemListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Write operation that still returns a response object, unlike clearScheduleLock, which
        ''' returns nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/setExternalData", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function setExternalData(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal SourceName As String, ByVal Name As String, ByVal Data As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> setExternalDataResponse
            ' Four of the five values are strings, so ParentID, SourceName, Name and Data can be
            ' passed in the wrong order without any compile error. The array must keep exactly the
            ' signature's order, because elements are matched by position.
            Dim results() As Object = Me.Invoke("setExternalData", New Object() {ParentType, ParentID, SourceName, Name, Data})
            ' Casts element 0 to setExternalDataResponse.
            Return CType(results(0),setExternalDataResponse)
        End Function
        
        ''' <summary>
        ''' Forwards all five values and Nothing as userState.
        ''' </summary>
        Public Overloads Sub setExternalDataAsync(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal SourceName As String, ByVal Name As String, ByVal Data As String)
            Me.setExternalDataAsync(ParentType, ParentID, SourceName, Name, Data, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts setExternalData without blocking.
        ''' </summary>
        Public Overloads Sub setExternalDataAsync(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal SourceName As String, ByVal Name As String, ByVal Data As String, ByVal userState As Object)
            If (Me.setExternalDataOperationCompleted Is Nothing) Then
                ' Creates the callback delegate on the first asynchronous call only.
                Me.setExternalDataOperationCompleted = AddressOf Me.OnsetExternalDataOperationCompleted
            End If
            ' Array order must stay in step with the blocking method.
            Me.InvokeAsync("setExternalData", New Object() {ParentType, ParentID, SourceName, Name, Data}, Me.setExternalDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for setExternalData.
        ''' </summary>
        Private Sub OnsetExternalDataOperationCompleted(ByVal arg As Object)
            ' Nothing happens when setExternalDataCompleted has no handler, so a failed
            ' asynchronous write goes unreported unless someone subscribes.
            If (Not (Me.setExternalDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Error property carries any fault from the write.
                RaiseEvent setExternalDataCompleted(Me, New setExternalDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads back by ParentType, ParentID and Name. Unlike setExternalData, it takes no
        ''' SourceName.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getExternalData", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getExternalData(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal Name As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> getExternalDataResponse
            ' Three values in signature order: {parent type, parent ID, name}.
            Dim results() As Object = Me.Invoke("getExternalData", New Object() {ParentType, ParentID, Name})
            ' Element 0 holds getExternalDataResponse, or Nothing for a nil element.
            Return CType(results(0),getExternalDataResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub getExternalDataAsync(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal Name As String)
            Me.getExternalDataAsync(ParentType, ParentID, Name, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getExternalData asynchronously.
        ''' </summary>
        Public Overloads Sub getExternalDataAsync(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal Name As String, ByVal userState As Object)
            If (Me.getExternalDataOperationCompleted Is Nothing) Then
                ' Lazy, one-time delegate creation for this operation.
                Me.getExternalDataOperationCompleted = AddressOf Me.OngetExternalDataOperationCompleted
            End If
            ' Same three-element array as the blocking call.
            Me.InvokeAsync("getExternalData", New Object() {ParentType, ParentID, Name}, Me.getExternalDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getExternalData.
        ''' </summary>
        Private Sub OngetExternalDataOperationCompleted(ByVal arg As Object)
            ' Checks the backing field of getExternalDataCompleted.
            If (Not (Me.getExternalDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands over Results with Error, Cancelled and UserState.
                RaiseEvent getExternalDataCompleted(Me, New getExternalDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Declared as a Sub, so the wrapped response is expected to carry no return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/clearScheduleLock", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub clearScheduleLock()
            ' New Object(-1) {} has an upper bound of -1, which gives a zero-length array: the
            ' request wrapper has no child elements. Whatever Invoke returns is discarded, but
            ' faults still throw.
            Me.Invoke("clearScheduleLock", New Object(-1) {})
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub clearScheduleLockAsync()
            Me.clearScheduleLockAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts clearScheduleLock asynchronously.
        ''' </summary>
        Public Overloads Sub clearScheduleLockAsync(ByVal userState As Object)
            If (Me.clearScheduleLockOperationCompleted Is Nothing) Then
                ' Delegate created once, on first use.
                Me.clearScheduleLockOperationCompleted = AddressOf Me.OnclearScheduleLockOperationCompleted
            End If
            ' Sends the same empty argument array as the blocking call.
            Me.InvokeAsync("clearScheduleLock", New Object(-1) {}, Me.clearScheduleLockOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for clearScheduleLock.
        ''' </summary>
        Private Sub OnclearScheduleLockOperationCompleted(ByVal arg As Object)
            ' Skipped when clearScheduleLockCompleted has no handler.
            If (Not (Me.clearScheduleLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses the plain AsyncCompletedEventArgs because there is no result to expose.
                ' invokeArgs.Results is not passed on, and subscribers get only Error, Cancelled
                ' and UserState.
                RaiseEvent clearScheduleLockCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameterless query that still returns a response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getScheduleLockList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getScheduleLockList() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ScheduleLockListResponse
            ' Zero-length argument array, as in clearScheduleLock, but here element 0 of the
            ' results is read.
            Dim results() As Object = Me.Invoke("getScheduleLockList", New Object(-1) {})
            ' Casts element 0 to ScheduleLockListResponse. A nil response becomes Nothing.
            Return CType(results(0),ScheduleLockListResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub getScheduleLockListAsync()
            Me.getScheduleLockListAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getScheduleLockList asynchronously.
        ''' </summary>
        Public Overloads Sub getScheduleLockListAsync(ByVal userState As Object)
            If (Me.getScheduleLockListOperationCompleted Is Nothing) Then
                ' One-time delegate creation.
                Me.getScheduleLockListOperationCompleted = AddressOf Me.OngetScheduleLockListOperationCompleted
            End If
            ' Empty argument array, matching the blocking call.
            Me.InvokeAsync("getScheduleLockList", New Object(-1) {}, Me.getScheduleLockListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getScheduleLockList.
        ''' </summary>
        Private Sub OngetScheduleLockListOperationCompleted(ByVal arg As Object)
            ' Returns without work when getScheduleLockListCompleted has no subscribers.
            If (Not (Me.getScheduleLockListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results so the event-args type can expose the lock list.
                RaiseEvent getScheduleLockListCompleted(Me, New getScheduleLockListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameterless library listing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getScheduleResourceLibraryList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getScheduleResourceLibraryList() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ScheduleResourceLibraryListResponse
            ' Zero-length argument array. New Object(-1) {} holds no elements.
            Dim results() As Object = Me.Invoke("getScheduleResourceLibraryList", New Object(-1) {})
            ' Casts element 0 to ScheduleResourceLibraryListResponse.
            Return CType(results(0),ScheduleResourceLibraryListResponse)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getScheduleResourceLibraryListAsync()
            Me.getScheduleResourceLibraryListAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getScheduleResourceLibraryList asynchronously.
        ''' </summary>
        Public Overloads Sub getScheduleResourceLibraryListAsync(ByVal userState As Object)
            If (Me.getScheduleResourceLibraryListOperationCompleted Is Nothing) Then
                ' Delegate created on first call and then reused.
                Me.getScheduleResourceLibraryListOperationCompleted = AddressOf Me.OngetScheduleResourceLibraryListOperationCompleted
            End If
            ' Same empty argument array as the blocking method.
            Me.InvokeAsync("getScheduleResourceLibraryList", New Object(-1) {}, Me.getScheduleResourceLibraryListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getScheduleResourceLibraryList.
        ''' </summary>
        Private Sub OngetScheduleResourceLibraryListOperationCompleted(ByVal arg As Object)
            ' No handler means the result is dropped.
            If (Not (Me.getScheduleResourceLibraryListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the results and status for subscribers.
                RaiseEvent getScheduleResourceLibraryListCompleted(Me, New getScheduleResourceLibraryListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The single TaskTypeEnum argument is written as its XML enum name. An integer cast to a
        ''' value outside the enum fails during serialization.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getTaskTemplateLibraryList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getTaskTemplateLibraryList(ByVal TaskType As TaskTypeEnum) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> TaskTemplateLibraryListResponse
            ' One-element array holding the task type.
            Dim results() As Object = Me.Invoke("getTaskTemplateLibraryList", New Object() {TaskType})
            ' Casts element 0 to TaskTemplateLibraryListResponse, or returns Nothing for a nil
            ' element.
            Return CType(results(0),TaskTemplateLibraryListResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub getTaskTemplateLibraryListAsync(ByVal TaskType As TaskTypeEnum)
            Me.getTaskTemplateLibraryListAsync(TaskType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getTaskTemplateLibraryListAsync(ByVal TaskType As TaskTypeEnum, ByVal userState As Object)
            ' Creates this operation's callback delegate only on the first asynchronous call.
            If (Me.getTaskTemplateLibraryListOperationCompleted Is Nothing) Then
                Me.getTaskTemplateLibraryListOperationCompleted = AddressOf Me.OngetTaskTemplateLibraryListOperationCompleted
            End If
            ' Same one-element array as the blocking call.
            Me.InvokeAsync("getTaskTemplateLibraryList", New Object() {TaskType}, Me.getTaskTemplateLibraryListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getTaskTemplateLibraryList.
        ''' </summary>
        Private Sub OngetTaskTemplateLibraryListOperationCompleted(ByVal arg As Object)
            ' Backing-field check for getTaskTemplateLibraryListCompleted.
            If (Not (Me.getTaskTemplateLibraryListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed event with Results, Error, Cancelled and the caller's
                ' userState.
                RaiseEvent getTaskTemplateLibraryListCompleted(Me, New getTaskTemplateLibraryListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
