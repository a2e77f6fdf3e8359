' Calls a remote SOAP service over HTTP through the tcmXML client class, which offers each remote
' operation in two forms: a blocking call and an event-based asynchronous call. Each blocking
' method packs its arguments into an object array in parameter order and passes it to the base
' protocol's Invoke under the operation name. When the operation has a result, it casts the first
' returned element to the response type. Each asynchronous pair funnels into one overload, which
' binds a completion delegate on first use and starts InvokeAsync. When that call ends, a private
' handler wraps the outcome in event arguments and raises the matching Completed event, but only
' if a handler is attached. Every operation carries a RequestContext header (session, project and
' calculation strings) taken from the RequestContextValue member at call time, and
' AddProjectResponse is the payload that addProject's answer is deserialized into.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace QuantityService
    
    Partial Public Class tcmXML
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The SoapHeader attribute sends whatever the RequestContextValue member holds as a SOAP
        ''' header with this request. The SoapDocumentMethod attribute fixes the SOAPAction and both
        ''' namespaces, selects literal encoding and wraps the parameters in an element named after
        ''' the operation. Parameter names and their order here therefore become the XML element
        ''' names and order on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/setChildAssemblyTemplateList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function setChildAssemblyTemplateList(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ChildAssemblyTemplateList() As AssemblyTemplate) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> SetChildAssemblyTemplateListResponse
            ' Invoke finds this method's SOAP description by the name string and matches array
            ' positions to parameters. The array must list the values in the declared parameter
            ' order, and the string must stay equal to the method name.
            Dim results() As Object = Me.Invoke("setChildAssemblyTemplateList", New Object() {ParentAssemblyTemplateType, ParentAssemblyTemplateID, ChildAssemblyTemplateList})
            ' Index 0 of the returned array holds the return value. Because the result element is
            ' declared nullable, a nil element from the server becomes Nothing here. A SOAP fault
            ' never reaches this line, because Invoke throws first.
            Return CType(results(0),SetChildAssemblyTemplateListResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so completion events for calls started here carry no caller
        ''' token. Concurrent calls made this way cannot be told apart in the handler by UserState.
        ''' </summary>
        Public Overloads Sub setChildAssemblyTemplateListAsync(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ChildAssemblyTemplateList() As AssemblyTemplate)
            Me.setChildAssemblyTemplateListAsync(ParentAssemblyTemplateType, ParentAssemblyTemplateID, ChildAssemblyTemplateList, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed through untouched to the completion event, and it is the key that
        ''' CancelAsync uses to pick out this call.
        ''' </summary>
        Public Overloads Sub setChildAssemblyTemplateListAsync(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ChildAssemblyTemplateList() As AssemblyTemplate, ByVal userState As Object)
            ' The completion delegate field starts as Nothing and is bound to the private handler
            ' on the first asynchronous call, so every later call reuses that same delegate
            ' instance.
            If (Me.setChildAssemblyTemplateListOperationCompleted Is Nothing) Then
                Me.setChildAssemblyTemplateListOperationCompleted = AddressOf Me.OnsetChildAssemblyTemplateListOperationCompleted
            End If
            ' Returns as soon as the request is started. The base class later runs the delegate
            ' with an InvokeCompletedEventArgs, posting it through the synchronization context
            ' captured when the call began, which is the UI thread in a forms application.
            Me.InvokeAsync("setChildAssemblyTemplateList", New Object() {ParentAssemblyTemplateType, ParentAssemblyTemplateID, ChildAssemblyTemplateList}, Me.setChildAssemblyTemplateListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion object and turns it into the operation-specific
        ''' event.
        ''' </summary>
        Private Sub OnsetChildAssemblyTemplateListOperationCompleted(ByVal arg As Object)
            ' setChildAssemblyTemplateListCompletedEvent is the backing delegate Visual Basic
            ' creates for the event. Testing it for Nothing skips building event arguments when no
            ' handler is attached, so the outcome is then discarded silently.
            If (Not (Me.setChildAssemblyTemplateListCompletedEvent) Is Nothing) Then
                ' The base class passes an InvokeCompletedEventArgs, so this narrowing cast
                ' matches what InvokeAsync delivers.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is forwarded together with Error and Cancelled. A
                ' handler should check those two before reading the result, because Results
                ' carries no usable value when the call failed or was cancelled.
                RaiseEvent setChildAssemblyTemplateListCompleted(Me, New setChildAssemblyTemplateListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the assembly type first and the template array second; their order in the wrapped
        ''' request follows the parameter order below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/addAssemblyTemplateList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function addAssemblyTemplateList(ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyTemplateList() As AssemblyTemplate) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> AddAssemblyTemplateListResponse
            ' Both arguments travel in one request, so the whole template array is serialized into
            ' a single message regardless of its length.
            Dim results() As Object = Me.Invoke("addAssemblyTemplateList", New Object() {AssemblyType, AssemblyTemplateList})
            ' Cast to the shared AddAssemblyTemplateListResponse type, which
            ' addAssemblyTemplateList2 also returns.
            Return CType(results(0),AddAssemblyTemplateListResponse)
        End Function
        
        ''' <summary>
        ''' Same pattern as the other convenience overloads: no caller token is attached.
        ''' </summary>
        Public Overloads Sub addAssemblyTemplateListAsync(ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyTemplateList() As AssemblyTemplate)
            Me.addAssemblyTemplateListAsync(AssemblyType, AssemblyTemplateList, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the non-blocking version of addAssemblyTemplateList with the same two arguments
        ''' in the same order.
        ''' </summary>
        Public Overloads Sub addAssemblyTemplateListAsync(ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyTemplateList() As AssemblyTemplate, ByVal userState As Object)
            If (Me.addAssemblyTemplateListOperationCompleted Is Nothing) Then
                Me.addAssemblyTemplateListOperationCompleted = AddressOf Me.OnaddAssemblyTemplateListOperationCompleted
            End If
            ' The string must match the blocking method's name exactly, since InvokeAsync resolves
            ' the SOAP description by that name as Invoke does.
            Me.InvokeAsync("addAssemblyTemplateList", New Object() {AssemblyType, AssemblyTemplateList}, Me.addAssemblyTemplateListOperationCompleted, userState)
        End Sub
        
        Private Sub OnaddAssemblyTemplateListOperationCompleted(ByVal arg As Object)
            ' Skips all work when nothing is subscribed to addAssemblyTemplateListCompleted.
            If (Not (Me.addAssemblyTemplateListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent addAssemblyTemplateListCompleted(Me, New addAssemblyTemplateListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses its own SOAPAction, but its return attribute renames the result element to
        ''' addAssemblyTemplateListResult instead of the default addAssemblyTemplateList2Result. The
        ''' response is therefore read from the same element name that addAssemblyTemplateList uses.
        ''' Renaming that attribute would leave the result Nothing if the server keeps the shared
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/addAssemblyTemplateList2", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function addAssemblyTemplateList2(ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyTemplateList() As AssemblyTemplate) As <System.Xml.Serialization.XmlElementAttribute("addAssemblyTemplateListResult", IsNullable:=true)> AddAssemblyTemplateListResponse
            ' Arguments go out in the same order as for addAssemblyTemplateList; only the
            ' operation name string differs.
            Dim results() As Object = Me.Invoke("addAssemblyTemplateList2", New Object() {AssemblyType, AssemblyTemplateList})
            Return CType(results(0),AddAssemblyTemplateListResponse)
        End Function
        
        Public Overloads Sub addAssemblyTemplateList2Async(ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyTemplateList() As AssemblyTemplate)
            Me.addAssemblyTemplateList2Async(AssemblyType, AssemblyTemplateList, Nothing)
        End Sub
        
        ''' <summary>
        ''' The asynchronous path for addAssemblyTemplateList2 keeps a delegate field separate from
        ''' addAssemblyTemplateList, so each operation's completions raise only their own event.
        ''' </summary>
        Public Overloads Sub addAssemblyTemplateList2Async(ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyTemplateList() As AssemblyTemplate, ByVal userState As Object)
            If (Me.addAssemblyTemplateList2OperationCompleted Is Nothing) Then
                Me.addAssemblyTemplateList2OperationCompleted = AddressOf Me.OnaddAssemblyTemplateList2OperationCompleted
            End If
            Me.InvokeAsync("addAssemblyTemplateList2", New Object() {AssemblyType, AssemblyTemplateList}, Me.addAssemblyTemplateList2OperationCompleted, userState)
        End Sub
        
        Private Sub OnaddAssemblyTemplateList2OperationCompleted(ByVal arg As Object)
            If (Not (Me.addAssemblyTemplateList2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises addAssemblyTemplateList2Completed with its own event argument type, even
                ' though the payload type is shared with addAssemblyTemplateList.
                RaiseEvent addAssemblyTemplateList2Completed(Me, New addAssemblyTemplateList2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Declared as a Sub, so the service is expected to answer with an empty wrapper element
        ''' and no result value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/deleteAssemblyTemplates", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteAssemblyTemplates(ByVal AssemblyType As AssemblyTypeEnum)
            ' Invoke's returned array is ignored because nothing is expected back, but a fault
            ' still arrives here as a thrown exception.
            Me.Invoke("deleteAssemblyTemplates", New Object() {AssemblyType})
        End Sub
        
        Public Overloads Sub deleteAssemblyTemplatesAsync(ByVal AssemblyType As AssemblyTypeEnum)
            Me.deleteAssemblyTemplatesAsync(AssemblyType, Nothing)
        End Sub
        
        Public Overloads Sub deleteAssemblyTemplatesAsync(ByVal AssemblyType As AssemblyTypeEnum, ByVal userState As Object)
            If (Me.deleteAssemblyTemplatesOperationCompleted Is Nothing) Then
                Me.deleteAssemblyTemplatesOperationCompleted = AddressOf Me.OndeleteAssemblyTemplatesOperationCompleted
            End If
            Me.InvokeAsync("deleteAssemblyTemplates", New Object() {AssemblyType}, Me.deleteAssemblyTemplatesOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteAssemblyTemplatesOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteAssemblyTemplatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Operations without results use the plain AsyncCompletedEventArgs, which carries
                ' only Error, Cancelled and UserState; invokeArgs.Results is not forwarded.
                RaiseEvent deleteAssemblyTemplatesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no parameters, so the request body is an empty getNrOfActiveProjects element plus
        ''' the context header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getNrOfActiveProjects", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getNrOfActiveProjects() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> getNrOfActiveProjectsResponse
            ' New Object(-1) {} creates a zero-length array: an upper bound of -1 means no
            ' elements, matching an operation without parameters.
            Dim results() As Object = Me.Invoke("getNrOfActiveProjects", New Object(-1) {})
            Return CType(results(0),getNrOfActiveProjectsResponse)
        End Function
        
        Public Overloads Sub getNrOfActiveProjectsAsync()
            Me.getNrOfActiveProjectsAsync(Nothing)
        End Sub
        
        Public Overloads Sub getNrOfActiveProjectsAsync(ByVal userState As Object)
            If (Me.getNrOfActiveProjectsOperationCompleted Is Nothing) Then
                Me.getNrOfActiveProjectsOperationCompleted = AddressOf Me.OngetNrOfActiveProjectsOperationCompleted
            End If
            ' The same empty argument array is used on the asynchronous path, so both paths send
            ' identical requests.
            Me.InvokeAsync("getNrOfActiveProjects", New Object(-1) {}, Me.getNrOfActiveProjectsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetNrOfActiveProjectsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getNrOfActiveProjectsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getNrOfActiveProjectsCompleted(Me, New getNrOfActiveProjectsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The single Boolean parameter is serialized by XmlSerializer as the text true or false
        ''' inside an IsActive element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/setProjectActive", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub setProjectActive(ByVal IsActive As Boolean)
            Me.Invoke("setProjectActive", New Object() {IsActive})
        End Sub
        
        Public Overloads Sub setProjectActiveAsync(ByVal IsActive As Boolean)
            Me.setProjectActiveAsync(IsActive, Nothing)
        End Sub
        
        Public Overloads Sub setProjectActiveAsync(ByVal IsActive As Boolean, ByVal userState As Object)
            If (Me.setProjectActiveOperationCompleted Is Nothing) Then
                Me.setProjectActiveOperationCompleted = AddressOf Me.OnsetProjectActiveOperationCompleted
            End If
            Me.InvokeAsync("setProjectActive", New Object() {IsActive}, Me.setProjectActiveOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetProjectActiveOperationCompleted(ByVal arg As Object)
            If (Not (Me.setProjectActiveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports only success, failure or cancellation, since setProjectActive returns
                ' nothing.
                RaiseEvent setProjectActiveCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a ProjectTagNamesResponse for one assembly type. The matching write operation is
        ''' addProjectTagNames, and the removal operation is deleteProjectTagNames, keyed by the
        ''' same enum.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getProjectTagNames", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectTagNames(ByVal AssemblyType As AssemblyTypeEnum) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ProjectTagNamesResponse
            Dim results() As Object = Me.Invoke("getProjectTagNames", New Object() {AssemblyType})
            ' A nil result element becomes Nothing here, so callers must handle a missing response
            ' object.
            Return CType(results(0),ProjectTagNamesResponse)
        End Function
        
        Public Overloads Sub getProjectTagNamesAsync(ByVal AssemblyType As AssemblyTypeEnum)
            Me.getProjectTagNamesAsync(AssemblyType, Nothing)
        End Sub
        
        Public Overloads Sub getProjectTagNamesAsync(ByVal AssemblyType As AssemblyTypeEnum, ByVal userState As Object)
            If (Me.getProjectTagNamesOperationCompleted Is Nothing) Then
                Me.getProjectTagNamesOperationCompleted = AddressOf Me.OngetProjectTagNamesOperationCompleted
            End If
            Me.InvokeAsync("getProjectTagNames", New Object() {AssemblyType}, Me.getProjectTagNamesOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProjectTagNamesOperationCompleted(ByVal arg As Object)
            If (Not (Me.getProjectTagNamesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getProjectTagNamesCompleted(Me, New getProjectTagNamesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Declared as a Sub, so the only signal of a failed write is an exception from Invoke or a
        ''' set Error on the async path.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/addProjectTagNames", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub addProjectTagNames(ByVal AssemblyType As AssemblyTypeEnum, ByVal ProjectTagNames As ProjectTagNames)
            ' Inside this method, ProjectTagNames names the parameter, not the type of the same
            ' name, so the object sent is the caller's instance.
            Me.Invoke("addProjectTagNames", New Object() {AssemblyType, ProjectTagNames})
        End Sub
        
        Public Overloads Sub addProjectTagNamesAsync(ByVal AssemblyType As AssemblyTypeEnum, ByVal ProjectTagNames As ProjectTagNames)
            Me.addProjectTagNamesAsync(AssemblyType, ProjectTagNames, Nothing)
        End Sub
        
        Public Overloads Sub addProjectTagNamesAsync(ByVal AssemblyType As AssemblyTypeEnum, ByVal ProjectTagNames As ProjectTagNames, ByVal userState As Object)
            If (Me.addProjectTagNamesOperationCompleted Is Nothing) Then
                Me.addProjectTagNamesOperationCompleted = AddressOf Me.OnaddProjectTagNamesOperationCompleted
            End If
            Me.InvokeAsync("addProjectTagNames", New Object() {AssemblyType, ProjectTagNames}, Me.addProjectTagNamesOperationCompleted, userState)
        End Sub
        
        Private Sub OnaddProjectTagNamesOperationCompleted(ByVal arg As Object)
            If (Not (Me.addProjectTagNamesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent addProjectTagNamesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/deleteProjectTagNames", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteProjectTagNames(ByVal AssemblyType As AssemblyTypeEnum)
            ' Only the enum value is sent; the effect on the server is scoped by it together with
            ' the RequestContext header.
            Me.Invoke("deleteProjectTagNames", New Object() {AssemblyType})
        End Sub
        
        Public Overloads Sub deleteProjectTagNamesAsync(ByVal AssemblyType As AssemblyTypeEnum)
            Me.deleteProjectTagNamesAsync(AssemblyType, Nothing)
        End Sub
        
        Public Overloads Sub deleteProjectTagNamesAsync(ByVal AssemblyType As AssemblyTypeEnum, ByVal userState As Object)
            If (Me.deleteProjectTagNamesOperationCompleted Is Nothing) Then
                Me.deleteProjectTagNamesOperationCompleted = AddressOf Me.OndeleteProjectTagNamesOperationCompleted
            End If
            Me.InvokeAsync("deleteProjectTagNames", New Object() {AssemblyType}, Me.deleteProjectTagNamesOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteProjectTagNamesOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteProjectTagNamesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteProjectTagNamesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The three String parameters are sent as elements named ProjectGroup, Number and Name in
        ''' that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/addProject", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function addProject(ByVal ProjectGroup As String, ByVal Number As String, ByVal Name As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> AddProjectResponse
            ' All three arguments are Strings, so swapping two of them at a call site still
            ' compiles but sends the values under the wrong element names.
            Dim results() As Object = Me.Invoke("addProject", New Object() {ProjectGroup, Number, Name})
            ' The returned object wraps a single Project2 member; see AddProjectResponse.
            Return CType(results(0),AddProjectResponse)
        End Function
        
        Public Overloads Sub addProjectAsync(ByVal ProjectGroup As String, ByVal Number As String, ByVal Name As String)
            Me.addProjectAsync(ProjectGroup, Number, Name, Nothing)
        End Sub
        
        Public Overloads Sub addProjectAsync(ByVal ProjectGroup As String, ByVal Number As String, ByVal Name As String, ByVal userState As Object)
            If (Me.addProjectOperationCompleted Is Nothing) Then
                Me.addProjectOperationCompleted = AddressOf Me.OnaddProjectOperationCompleted
            End If
            Me.InvokeAsync("addProject", New Object() {ProjectGroup, Number, Name}, Me.addProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnaddProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.addProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent addProjectCompleted(Me, New addProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments, so the server can only tell which project is meant from the
        ''' RequestContext header sent with the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/deleteProject", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteProject()
            ' Besides the operation name, the only request data is the RequestContext header.
            Me.Invoke("deleteProject", New Object(-1) {})
        End Sub
        
        Public Overloads Sub deleteProjectAsync()
            Me.deleteProjectAsync(Nothing)
        End Sub
        
        Public Overloads Sub deleteProjectAsync(ByVal userState As Object)
            If (Me.deleteProjectOperationCompleted Is Nothing) Then
                Me.deleteProjectOperationCompleted = AddressOf Me.OndeleteProjectOperationCompleted
            End If
            Me.InvokeAsync("deleteProject", New Object(-1) {}, Me.deleteProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteProjectCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/deleteLocations", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteLocations()
            ' Like deleteProject, sends no body arguments; the header alone accompanies the
            ' request.
            Me.Invoke("deleteLocations", New Object(-1) {})
        End Sub
        
        Public Overloads Sub deleteLocationsAsync()
            Me.deleteLocationsAsync(Nothing)
        End Sub
        
        Public Overloads Sub deleteLocationsAsync(ByVal userState As Object)
            If (Me.deleteLocationsOperationCompleted Is Nothing) Then
                Me.deleteLocationsOperationCompleted = AddressOf Me.OndeleteLocationsOperationCompleted
            End If
            ' Uses the same zero-length argument array as the blocking deleteLocations.
            Me.InvokeAsync("deleteLocations", New Object(-1) {}, Me.deleteLocationsOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteLocationsOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteLocationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteLocationsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the inherited method and forwards to it. The base cancels the pending
        ''' asynchronous call that was started with this same userState object, and that call's
        ''' Completed event, if raised, reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Checks whether a service address points at the local machine by the literal host name
        ''' localHost on a non-privileged port.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the String.Empty instance return False early, so they never reach the
            ' Uri constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for relative or malformed strings.
            ' That exception is not caught here and reaches the caller.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
        
    End Class
    
    ''' <summary>
    ''' Serialized as the SOAP header element in the service namespace. The SoapHeader base adds the
    ''' standard header handling, and because XmlRoot has IsNullable set to False, no nil header
    ''' element is written.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0", IsNullable:=false)>  _
    Public Class RequestContext
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Backing store for SessionID; Nothing means the element is omitted from the header.
        ''' </summary>
        Private sessionIDField As String
        
        ''' <summary>
        ''' Backing store for Project, written as a child element of the header.
        ''' </summary>
        Private projectField As String
        
        ''' <summary>
        ''' Backing store for ProjectCalculation, written after Project because element order
        ''' follows member order.
        ''' </summary>
        Private projectCalculationField As String
        
        ''' <summary>
        ''' Holds attributes on the header element that match no declared member, so they are kept
        ''' on deserialization and written back out.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' The three string properties become child elements of the header in declaration order.
        ''' XmlSerializer leaves out any whose value is Nothing.
        ''' </summary>
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
        
        Public Property Project() As String
            Get
                Return Me.projectField
            End Get
            Set
                Me.projectField = value
            End Set
        End Property
        
        Public Property ProjectCalculation() As String
            Get
                Return Me.projectCalculationField
            End Get
            Set
                Me.projectCalculationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlAnyAttribute collects every unrecognised attribute of the header element into this
        ''' array and writes them back on serialization; without it those attributes would be
        ''' dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Response payload of addProject, deserialized from the addProjectResult element in the
    ''' service namespace.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")>  _
    Public Class AddProjectResponse
        
        ''' <summary>
        ''' Backing store for Project2; it stays Nothing when the response carries no such element.
        ''' </summary>
        Private project2Field As Project2
        
        ''' <summary>
        ''' The property shares its name with its type. It is serialized as an element named
        ''' Project2 in the service namespace.
        ''' </summary>
        Public Property Project2() As Project2
            Get
                Return Me.project2Field
            End Get
            Set
                Me.project2Field = value
            End Set
        End Property
        
    End Class
    
End Namespace
