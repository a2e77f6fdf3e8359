' Gives the program a SOAP client for the remote service's schedule, location, external-data,
' assembly-template and quantity operations. Each operation has three parts. A blocking method
' passes its operation name and an ordered argument array to the inherited Invoke, then casts the
' first result. Two Async overloads queue the same call through InvokeAsync. On completion, the
' base protocol calls a private callback that is cached lazily in a per-operation delegate field;
' the callback rewraps the InvokeCompletedEventArgs and raises the matching Completed event. Every
' operation sends the RequestContextValue member as a SOAP header, so that member must hold
' whatever the service expects before any call is made.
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getScheduleTaskListByLocation", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getScheduleTaskListByLocation() As <System.Xml.Serialization.XmlElementAttribute("getTaskListByLocationResult", IsNullable:=true)> TaskListByLocationResponse
            ' Invoke finds the operation's SOAP metadata by this name string, so the string must
            ' match the method name exactly. New Object(-1) {} is a zero-length array, the form
            ' used for an operation with no parameters. The call blocks until the response is
            ' parsed and throws on a SOAP fault or transport failure.
            Dim results() As Object = Me.Invoke("getScheduleTaskListByLocation", New Object(-1) {})
            ' The response is read from the element named getTaskListByLocationResult, as set on
            ' the return type, not from the default getScheduleTaskListByLocationResult. Because
            ' the element is nullable, a nil response yields Nothing, so callers must check before
            ' using the result.
            Return CType(results(0),TaskListByLocationResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getScheduleTaskListByLocationAsync()
            ' This overload fixes userState at Nothing, so the Completed event's UserState is
            ' Nothing. Callers cannot then tell this call's completion from another stateless one.
            Me.getScheduleTaskListByLocationAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getScheduleTaskListByLocationAsync(ByVal userState As Object)
            ' The completion delegate is created on the first async call and stored in this field.
            ' Every later call reuses the same callback instead of allocating a new delegate.
            If (Me.getScheduleTaskListByLocationOperationCompleted Is Nothing) Then
                Me.getScheduleTaskListByLocationOperationCompleted = AddressOf Me.OngetScheduleTaskListByLocationOperationCompleted
            End If
            ' InvokeAsync returns at once. When the call finishes, the base protocol calls the
            ' cached delegate with an InvokeCompletedEventArgs, posted to the synchronization
            ' context that was current here; a call started on a UI thread therefore completes on
            ' that thread. The base protocol tracks pending calls by userState, which is also the
            ' key CancelAsync uses, so overlapping calls should each pass their own state object.
            Me.InvokeAsync("getScheduleTaskListByLocation", New Object(-1) {}, Me.getScheduleTaskListByLocationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base protocol's untyped completion object into this operation's typed
        ''' Completed event.
        ''' </summary>
        Private Sub OngetScheduleTaskListByLocationOperationCompleted(ByVal arg As Object)
            ' getScheduleTaskListByLocationCompletedEvent is the backing delegate of the
            ' getScheduleTaskListByLocationCompleted event. With no subscriber, the response is
            ' dropped and no event arguments are built.
            If (Not (Me.getScheduleTaskListByLocationCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync always passes InvokeCompletedEventArgs to its
                ' callback. Any other object would raise InvalidCastException here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged. A fault on the
                ' async path therefore arrives in Error rather than being thrown, as it would be
                ' in the blocking method.
                RaiseEvent getScheduleTaskListByLocationCompleted(Me, New getScheduleTaskListByLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/setScheduleTaskListByLocation", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function setScheduleTaskListByLocation(ByVal TaskCompositeList As TaskCompositeList) As Date
            ' Invoke serializes the argument values by position against this method's signature,
            ' so the array order must match the parameter order. Here the single TaskCompositeList
            ' becomes the only child of the wrapped request element.
            Dim results() As Object = Me.Invoke("setScheduleTaskListByLocation", New Object() {TaskCompositeList})
            ' The first result is the deserialized Date. Under Option Strict Off, CType from
            ' Object goes through a runtime conversion rather than a direct unbox.
            Return CType(results(0),Date)
        End Function
        
        '''<remarks/>
        Public Overloads Sub setScheduleTaskListByLocationAsync(ByVal TaskCompositeList As TaskCompositeList)
            ' This is a convenience overload for callers that never need to match completions to
            ' requests; it always delegates with userState set to Nothing.
            Me.setScheduleTaskListByLocationAsync(TaskCompositeList, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub setScheduleTaskListByLocationAsync(ByVal TaskCompositeList As TaskCompositeList, ByVal userState As Object)
            ' The callback is built on first use and then shared by every later
            ' setScheduleTaskListByLocation async call on this instance.
            If (Me.setScheduleTaskListByLocationOperationCompleted Is Nothing) Then
                Me.setScheduleTaskListByLocationOperationCompleted = AddressOf Me.OnsetScheduleTaskListByLocationOperationCompleted
            End If
            ' The argument array must carry the same values, in the same order, as the blocking
            ' call, because both paths serialize against the same operation metadata.
            Me.InvokeAsync("setScheduleTaskListByLocation", New Object() {TaskCompositeList}, Me.setScheduleTaskListByLocationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of setScheduleTaskListByLocation. The Date result stays inside
        ''' Results until the typed event arguments expose it.
        ''' </summary>
        Private Sub OnsetScheduleTaskListByLocationOperationCompleted(ByVal arg As Object)
            ' If no handler is attached to setScheduleTaskListByLocationCompleted, the method
            ' returns without building event arguments.
            If (Not (Me.setScheduleTaskListByLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is true when the call was stopped through CancelAsync with the same
                ' userState; Error holds the exception the call raised, if any.
                RaiseEvent setScheduleTaskListByLocationCompleted(Me, New setScheduleTaskListByLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/addLocationList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub addLocationList(ByVal LocationList() As Location)
            ' This operation returns nothing, so the result array from Invoke is ignored. Invoke
            ' still blocks and still throws on a fault. The whole Location array travels as a
            ' single argument.
            Me.Invoke("addLocationList", New Object() {LocationList})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addLocationListAsync(ByVal LocationList() As Location)
            ' Forwards to the full overload with a Nothing userState, which leaves no way to
            ' correlate this request with its completion.
            Me.addLocationListAsync(LocationList, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addLocationListAsync(ByVal LocationList() As Location, ByVal userState As Object)
            ' The callback is created once and cached, so starting many addLocationList calls adds
            ' no delegate allocations after the first.
            If (Me.addLocationListOperationCompleted Is Nothing) Then
                Me.addLocationListOperationCompleted = AddressOf Me.OnaddLocationListOperationCompleted
            End If
            ' Queues the request with the Location array as its only argument; completion is
            ' reported through OnaddLocationListOperationCompleted.
            Me.InvokeAsync("addLocationList", New Object() {LocationList}, Me.addLocationListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of addLocationList, an operation with no return value.
        ''' </summary>
        Private Sub OnaddLocationListOperationCompleted(ByVal arg As Object)
            ' When nothing is subscribed to addLocationListCompleted, the completion is ignored,
            ' including any error.
            If (Not (Me.addLocationListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs is enough because there is no result. It carries
                ' only Error, Cancelled and UserState, and the Results array from the base
                ' arguments is dropped.
                RaiseEvent addLocationListCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getProjectGroupList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectGroupList() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ProjectGroupListResponse
            ' With a zero-length argument array, the getProjectGroupList request wrapper has no
            ' child elements.
            Dim results() As Object = Me.Invoke("getProjectGroupList", New Object(-1) {})
            ' The return element is nullable, so a nil response becomes Nothing rather than an
            ' empty ProjectGroupListResponse.
            Return CType(results(0),ProjectGroupListResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getProjectGroupListAsync()
            ' Starts the query with no userState; subscribers then receive Nothing as UserState.
            Me.getProjectGroupListAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getProjectGroupListAsync(ByVal userState As Object)
            ' The delegate field is filled only once, so assigning it again elsewhere would change
            ' which method handles every later completion.
            If (Me.getProjectGroupListOperationCompleted Is Nothing) Then
                Me.getProjectGroupListOperationCompleted = AddressOf Me.OngetProjectGroupListOperationCompleted
            End If
            ' The operation name string here must match the one used by the blocking
            ' getProjectGroupList; otherwise the lookup for a different operation's metadata
            ' fails.
            Me.InvokeAsync("getProjectGroupList", New Object(-1) {}, Me.getProjectGroupListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of getProjectGroupList and passes the raw Results on to the typed
        ''' event arguments.
        ''' </summary>
        Private Sub OngetProjectGroupListOperationCompleted(ByVal arg As Object)
            ' Event arguments are built only when getProjectGroupListCompleted has at least one
            ' handler.
            If (Not (Me.getProjectGroupListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments receive the whole Results array; the response object
                ' sits at index 0, as in the blocking method.
                RaiseEvent getProjectGroupListCompleted(Me, New getProjectGroupListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getExternalDataList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getExternalDataList(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal GetData As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> getExternalDataListResponse
            ' The three values are written in this order: ParentType as its enumeration text,
            ' ParentID as a string, and GetData as an XML boolean. Reordering them would send
            ' values under the wrong elements.
            Dim results() As Object = Me.Invoke("getExternalDataList", New Object() {ParentType, ParentID, GetData})
            ' A nil response element becomes Nothing after the cast, so check the result before
            ' reading its members.
            Return CType(results(0),getExternalDataListResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getExternalDataListAsync(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal GetData As Boolean)
            ' Delegates with a Nothing userState and passes all three query values through
            ' unchanged.
            Me.getExternalDataListAsync(ParentType, ParentID, GetData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getExternalDataListAsync(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal GetData As Boolean, ByVal userState As Object)
            ' The completion delegate for getExternalDataList is created lazily, on the first
            ' async request.
            If (Me.getExternalDataListOperationCompleted Is Nothing) Then
                Me.getExternalDataListOperationCompleted = AddressOf Me.OngetExternalDataListOperationCompleted
            End If
            ' The argument array mirrors the blocking call exactly, because both are serialized
            ' against the same parameter list.
            Me.InvokeAsync("getExternalDataList", New Object() {ParentType, ParentID, GetData}, Me.getExternalDataListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of getExternalDataList for every async request made through this
        ''' instance.
        ''' </summary>
        Private Sub OngetExternalDataListOperationCompleted(ByVal arg As Object)
            ' If no one listens on getExternalDataListCompleted, the finished call is ignored.
            If (Not (Me.getExternalDataListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A transport failure or SOAP fault appears in Error, and the response stays in
                ' Results at index 0.
                RaiseEvent getExternalDataListCompleted(Me, New getExternalDataListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/deleteExternalData", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function deleteExternalData(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal Name As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> deleteExternalDataResponse
            ' ParentType, ParentID and Name are sent positionally, so Name must stay third to
            ' match the signature.
            Dim results() As Object = Me.Invoke("deleteExternalData", New Object() {ParentType, ParentID, Name})
            ' The deletion outcome comes back as a nullable element; Nothing means the service
            ' returned nil.
            Return CType(results(0),deleteExternalDataResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub deleteExternalDataAsync(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal Name As String)
            ' Forwards to the full overload, so this request's completion carries Nothing as
            ' UserState.
            Me.deleteExternalDataAsync(ParentType, ParentID, Name, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteExternalDataAsync(ByVal ParentType As ParentTypeEnum, ByVal ParentID As String, ByVal Name As String, ByVal userState As Object)
            ' The cached delegate is shared by every deleteExternalData async call on this proxy
            ' instance.
            If (Me.deleteExternalDataOperationCompleted Is Nothing) Then
                Me.deleteExternalDataOperationCompleted = AddressOf Me.OndeleteExternalDataOperationCompleted
            End If
            ' Queues the delete with the same three arguments the blocking method sends.
            Me.InvokeAsync("deleteExternalData", New Object() {ParentType, ParentID, Name}, Me.deleteExternalDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of deleteExternalData and raises its typed event.
        ''' </summary>
        Private Sub OndeleteExternalDataOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when deleteExternalDataCompleted has no handlers.
            If (Not (Me.deleteExternalDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is passed whole, and the typed event arguments expose the
                ' response from it.
                RaiseEvent deleteExternalDataCompleted(Me, New deleteExternalDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/setAssemblyTemplateList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function setAssemblyTemplateList(ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyTemplateList() As AssemblyTemplate) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> SetAssemblyTemplateListResponse
            ' The AssemblyType enumeration value is sent before the template array, matching the
            ' parameter order in the signature.
            Dim results() As Object = Me.Invoke("setAssemblyTemplateList", New Object() {AssemblyType, AssemblyTemplateList})
            ' A nil response becomes Nothing; otherwise the first result is the deserialized
            ' SetAssemblyTemplateListResponse.
            Return CType(results(0),SetAssemblyTemplateListResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub setAssemblyTemplateListAsync(ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyTemplateList() As AssemblyTemplate)
            ' Supplies a Nothing userState so that only one overload holds the queuing logic.
            Me.setAssemblyTemplateListAsync(AssemblyType, AssemblyTemplateList, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub setAssemblyTemplateListAsync(ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyTemplateList() As AssemblyTemplate, ByVal userState As Object)
            ' The callback for setAssemblyTemplateList is built once, on the first async use.
            If (Me.setAssemblyTemplateListOperationCompleted Is Nothing) Then
                Me.setAssemblyTemplateListOperationCompleted = AddressOf Me.OnsetAssemblyTemplateListOperationCompleted
            End If
            ' InvokeAsync returns before the response arrives, so the template array should not be
            ' relied on as sent until the Completed event fires.
            Me.InvokeAsync("setAssemblyTemplateList", New Object() {AssemblyType, AssemblyTemplateList}, Me.setAssemblyTemplateListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of setAssemblyTemplateList.
        ''' </summary>
        Private Sub OnsetAssemblyTemplateListOperationCompleted(ByVal arg As Object)
            ' If no handler is attached to setAssemblyTemplateListCompleted, the completion is not
            ' surfaced.
            If (Not (Me.setAssemblyTemplateListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState come from the base arguments, so a cancelled call
                ' still raises this event, with Cancelled set.
                RaiseEvent setAssemblyTemplateListCompleted(Me, New setAssemblyTemplateListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/setAssemblyQuantityList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function setAssemblyQuantityList(ByVal SourceName As String, ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyInstanceList() As AssemblyInstance) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> SetAssemblyQuantityListResponse
            ' SourceName, AssemblyType and the instance array are sent in that order. For example,
            ' the values ("A", some type, an array of two instances) become three child elements
            ' of the request wrapper, in that order.
            Dim results() As Object = Me.Invoke("setAssemblyQuantityList", New Object() {SourceName, AssemblyType, AssemblyInstanceList})
            ' The response element is nullable, so callers must handle Nothing as well as a
            ' populated SetAssemblyQuantityListResponse.
            Return CType(results(0),SetAssemblyQuantityListResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub setAssemblyQuantityListAsync(ByVal SourceName As String, ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyInstanceList() As AssemblyInstance)
            ' Delegates with userState Nothing, which means completions from repeated calls look
            ' identical to handlers.
            Me.setAssemblyQuantityListAsync(SourceName, AssemblyType, AssemblyInstanceList, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub setAssemblyQuantityListAsync(ByVal SourceName As String, ByVal AssemblyType As AssemblyTypeEnum, ByVal AssemblyInstanceList() As AssemblyInstance, ByVal userState As Object)
            ' The delegate is created only when the field is still empty, so the first async call
            ' pays the allocation.
            If (Me.setAssemblyQuantityListOperationCompleted Is Nothing) Then
                Me.setAssemblyQuantityListOperationCompleted = AddressOf Me.OnsetAssemblyQuantityListOperationCompleted
            End If
            ' The argument array matches the blocking method's three parameters in position and
            ' type.
            Me.InvokeAsync("setAssemblyQuantityList", New Object() {SourceName, AssemblyType, AssemblyInstanceList}, Me.setAssemblyQuantityListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of setAssemblyQuantityList.
        ''' </summary>
        Private Sub OnsetAssemblyQuantityListOperationCompleted(ByVal arg As Object)
            ' The method returns early when setAssemblyQuantityListCompleted has no subscribers.
            If (Not (Me.setAssemblyQuantityListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments wrap Results, so handlers can read the response only
                ' when Error is Nothing and Cancelled is false.
                RaiseEvent setAssemblyQuantityListCompleted(Me, New setAssemblyQuantityListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/setAssemblyQuantityListByLocation", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function setAssemblyQuantityListByLocation(ByVal SourceName As String, ByVal AssemblyType As AssemblyTypeEnum, ByVal ClearQuantities As Boolean, ByVal AssemblyInstanceList() As AssemblyInstance) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> SetAssemblyQuantityListByLocationResponse
            ' ClearQuantities travels as an XML boolean between AssemblyType and the instance
            ' array, so all four values must stay in this exact order.
            Dim results() As Object = Me.Invoke("setAssemblyQuantityListByLocation", New Object() {SourceName, AssemblyType, ClearQuantities, AssemblyInstanceList})
            ' The first element of results is the SetAssemblyQuantityListByLocationResponse, or
            ' Nothing if the service returns nil.
            Return CType(results(0),SetAssemblyQuantityListByLocationResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub setAssemblyQuantityListByLocationAsync(ByVal SourceName As String, ByVal AssemblyType As AssemblyTypeEnum, ByVal ClearQuantities As Boolean, ByVal AssemblyInstanceList() As AssemblyInstance)
            ' Forwards all four values plus a Nothing userState to the full overload.
            Me.setAssemblyQuantityListByLocationAsync(SourceName, AssemblyType, ClearQuantities, AssemblyInstanceList, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub setAssemblyQuantityListByLocationAsync(ByVal SourceName As String, ByVal AssemblyType As AssemblyTypeEnum, ByVal ClearQuantities As Boolean, ByVal AssemblyInstanceList() As AssemblyInstance, ByVal userState As Object)
            ' The cached callback field for setAssemblyQuantityListByLocation is filled on the
            ' first async call only.
            If (Me.setAssemblyQuantityListByLocationOperationCompleted Is Nothing) Then
                Me.setAssemblyQuantityListByLocationOperationCompleted = AddressOf Me.OnsetAssemblyQuantityListByLocationOperationCompleted
            End If
            ' Queues the same four-argument request that the blocking method sends synchronously.
            Me.InvokeAsync("setAssemblyQuantityListByLocation", New Object() {SourceName, AssemblyType, ClearQuantities, AssemblyInstanceList}, Me.setAssemblyQuantityListByLocationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of setAssemblyQuantityListByLocation.
        ''' </summary>
        Private Sub OnsetAssemblyQuantityListByLocationOperationCompleted(ByVal arg As Object)
            ' Returns without work when no handler is attached to
            ' setAssemblyQuantityListByLocationCompleted.
            If (Not (Me.setAssemblyQuantityListByLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed or cancelled call still raises this event, so handlers must inspect
                ' Error and Cancelled before reading the result.
                RaiseEvent setAssemblyQuantityListByLocationCompleted(Me, New setAssemblyQuantityListByLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/deleteQuantities", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteQuantities(ByVal SourceName As String, ByVal SourceNameOperator As SourceNameOperatorEnum, ByVal LocationCode As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal StartTime As System.Nullable(Of Date), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal EndTime As System.Nullable(Of Date))
            ' StartTime and EndTime are Nullable(Of Date) marked IsNullable, so Nothing is written
            ' as an element carrying xsi:nil instead of being left out. For example, a set
            ' StartTime with EndTime Nothing sends a dated StartTime and a nil EndTime. The
            ' operation returns nothing, so only a thrown fault signals failure.
            Me.Invoke("deleteQuantities", New Object() {SourceName, SourceNameOperator, LocationCode, StartTime, EndTime})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteQuantitiesAsync(ByVal SourceName As String, ByVal SourceNameOperator As SourceNameOperatorEnum, ByVal LocationCode As String, ByVal StartTime As System.Nullable(Of Date), ByVal EndTime As System.Nullable(Of Date))
            ' These parameters lack the IsNullable attributes, but serialization follows the
            ' blocking deleteQuantities metadata, so Nothing dates are sent the same way.
            Me.deleteQuantitiesAsync(SourceName, SourceNameOperator, LocationCode, StartTime, EndTime, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteQuantitiesAsync(ByVal SourceName As String, ByVal SourceNameOperator As SourceNameOperatorEnum, ByVal LocationCode As String, ByVal StartTime As System.Nullable(Of Date), ByVal EndTime As System.Nullable(Of Date), ByVal userState As Object)
            ' The delete callback is created lazily and kept for reuse.
            If (Me.deleteQuantitiesOperationCompleted Is Nothing) Then
                Me.deleteQuantitiesOperationCompleted = AddressOf Me.OndeleteQuantitiesOperationCompleted
            End If
            ' The five arguments keep the blocking method's order: source name, operator, location
            ' code, start, end.
            Me.InvokeAsync("deleteQuantities", New Object() {SourceName, SourceNameOperator, LocationCode, StartTime, EndTime}, Me.deleteQuantitiesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of deleteQuantities, which has no return value.
        ''' </summary>
        Private Sub OndeleteQuantitiesOperationCompleted(ByVal arg As Object)
            ' No event is raised, and any error goes unseen, when deleteQuantitiesCompleted has no
            ' handler.
            If (Not (Me.deleteQuantitiesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs is used because there is no result to carry, only
                ' success, error or cancellation.
                RaiseEvent deleteQuantitiesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/clearExistingQuantities", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub clearExistingQuantities(ByVal SourceName As String)
            ' SourceName is the only argument. The call blocks, and a fault from the service
            ' surfaces as an exception here.
            Me.Invoke("clearExistingQuantities", New Object() {SourceName})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub clearExistingQuantitiesAsync(ByVal SourceName As String)
            ' Starts the clear with no userState attached.
            Me.clearExistingQuantitiesAsync(SourceName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub clearExistingQuantitiesAsync(ByVal SourceName As String, ByVal userState As Object)
            ' The clearExistingQuantities callback is stored on first use and reused afterwards.
            If (Me.clearExistingQuantitiesOperationCompleted Is Nothing) Then
                Me.clearExistingQuantitiesOperationCompleted = AddressOf Me.OnclearExistingQuantitiesOperationCompleted
            End If
            ' Queues the one-argument request; completion goes to
            ' OnclearExistingQuantitiesOperationCompleted.
            Me.InvokeAsync("clearExistingQuantities", New Object() {SourceName}, Me.clearExistingQuantitiesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of clearExistingQuantities.
        ''' </summary>
        Private Sub OnclearExistingQuantitiesOperationCompleted(ByVal arg As Object)
            ' Skipped entirely when clearExistingQuantitiesCompleted has no subscribers.
            If (Not (Me.clearExistingQuantitiesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results are discarded because the operation returns nothing; only Error,
                ' Cancelled and UserState reach handlers.
                RaiseEvent clearExistingQuantitiesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/getSourceList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSourceList() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> SourceListResponse
            ' No parameters are sent, so the request wrapper for getSourceList is empty.
            Dim results() As Object = Me.Invoke("getSourceList", New Object(-1) {})
            ' The first result is cast to SourceListResponse, and a nil element yields Nothing.
            Return CType(results(0),SourceListResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getSourceListAsync()
            ' Delegates with a Nothing userState, so handlers see no correlation token.
            Me.getSourceListAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getSourceListAsync(ByVal userState As Object)
            ' The callback for getSourceList is allocated once and then reused by every later
            ' async call.
            If (Me.getSourceListOperationCompleted Is Nothing) Then
                Me.getSourceListOperationCompleted = AddressOf Me.OngetSourceListOperationCompleted
            End If
            ' As with the other parameterless operations, a zero-length array is passed instead of
            ' Nothing.
            Me.InvokeAsync("getSourceList", New Object(-1) {}, Me.getSourceListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of getSourceList.
        ''' </summary>
        Private Sub OngetSourceListOperationCompleted(ByVal arg As Object)
            ' The handler does nothing when getSourceListCompleted has no listeners.
            If (Not (Me.getSourceListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded intact so the typed event arguments can expose the
                ' SourceListResponse at index 0.
                RaiseEvent getSourceListCompleted(Me, New getSourceListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RequestContextValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/addChildAssemblyTemplateList", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function addChildAssemblyTemplateList(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ChildAssemblyTemplateList() As AssemblyTemplate) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> AddChildAssemblyTemplateListResponse
            ' The parent type enumeration, the parent ID string and the child template array are
            ' sent in signature order. The children are serialized as one array argument beneath
            ' the wrapper.
            Dim results() As Object = Me.Invoke("addChildAssemblyTemplateList", New Object() {ParentAssemblyTemplateType, ParentAssemblyTemplateID, ChildAssemblyTemplateList})
            ' A nil response becomes Nothing; otherwise the first result is the
            ' AddChildAssemblyTemplateListResponse.
            Return CType(results(0),AddChildAssemblyTemplateListResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub addChildAssemblyTemplateListAsync(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ChildAssemblyTemplateList() As AssemblyTemplate)
            ' Forwards the three values with userState Nothing.
            Me.addChildAssemblyTemplateListAsync(ParentAssemblyTemplateType, ParentAssemblyTemplateID, ChildAssemblyTemplateList, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addChildAssemblyTemplateListAsync(ByVal ParentAssemblyTemplateType As ParentAssemblyTypeEnum, ByVal ParentAssemblyTemplateID As String, ByVal ChildAssemblyTemplateList() As AssemblyTemplate, ByVal userState As Object)
            ' The addChildAssemblyTemplateList callback is created on first use and cached for
            ' later calls.
            If (Me.addChildAssemblyTemplateListOperationCompleted Is Nothing) Then
                Me.addChildAssemblyTemplateListOperationCompleted = AddressOf Me.OnaddChildAssemblyTemplateListOperationCompleted
            End If
            ' The queued request carries the same three arguments, in the same order, as the
            ' blocking method.
            Me.InvokeAsync("addChildAssemblyTemplateList", New Object() {ParentAssemblyTemplateType, ParentAssemblyTemplateID, ChildAssemblyTemplateList}, Me.addChildAssemblyTemplateListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of addChildAssemblyTemplateList.
        ''' </summary>
        Private Sub OnaddChildAssemblyTemplateListOperationCompleted(ByVal arg As Object)
            ' Event arguments are built only when addChildAssemblyTemplateListCompleted has a
            ' handler.
            If (Not (Me.addChildAssemblyTemplateListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are forwarded, along with Results, so handlers
                ' can tell a failure, a cancellation and a returned response apart.
                RaiseEvent addChildAssemblyTemplateListCompleted(Me, New addChildAssemblyTemplateListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
