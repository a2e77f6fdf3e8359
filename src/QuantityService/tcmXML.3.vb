Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace QuantityService
'''<remarks/>

Partial Public Class tcmXML
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    '''<remarks/>
    Public Event deleteExternalDataCompleted As deleteExternalDataCompletedEventHandler

    '''<remarks/>
    Public Event setAssemblyTemplateListCompleted As setAssemblyTemplateListCompletedEventHandler

    '''<remarks/>
    Public Event setAssemblyQuantityListCompleted As setAssemblyQuantityListCompletedEventHandler

    '''<remarks/>
    Public Event setAssemblyQuantityListByLocationCompleted As setAssemblyQuantityListByLocationCompletedEventHandler

    '''<remarks/>
    Public Event deleteQuantitiesCompleted As deleteQuantitiesCompletedEventHandler

    '''<remarks/>
    Public Event clearExistingQuantitiesCompleted As clearExistingQuantitiesCompletedEventHandler

    '''<remarks/>
    Public Event getSourceListCompleted As getSourceListCompletedEventHandler

    '''<remarks/>
    Public Event addChildAssemblyTemplateListCompleted As addChildAssemblyTemplateListCompletedEventHandler

    '''<remarks/>
    Public Event setChildAssemblyTemplateListCompleted As setChildAssemblyTemplateListCompletedEventHandler

    '''<remarks/>
    Public Event addAssemblyTemplateListCompleted As addAssemblyTemplateListCompletedEventHandler

    '''<remarks/>
    Public Event addAssemblyTemplateList2Completed As addAssemblyTemplateList2CompletedEventHandler

    '''<remarks/>
    Public Event deleteAssemblyTemplatesCompleted As deleteAssemblyTemplatesCompletedEventHandler

    '''<remarks/>
    Public Event getNrOfActiveProjectsCompleted As getNrOfActiveProjectsCompletedEventHandler

    '''<remarks/>
    Public Event setProjectActiveCompleted As setProjectActiveCompletedEventHandler

    '''<remarks/>
    Public Event getProjectTagNamesCompleted As getProjectTagNamesCompletedEventHandler

    '''<remarks/>
    Public Event addProjectTagNamesCompleted As addProjectTagNamesCompletedEventHandler

    '''<remarks/>
    Public Event deleteProjectTagNamesCompleted As deleteProjectTagNamesCompletedEventHandler

    '''<remarks/>
    Public Event addProjectCompleted As addProjectCompletedEventHandler

    '''<remarks/>
    Public Event deleteProjectCompleted As deleteProjectCompletedEventHandler

    '''<remarks/>
    Public Event deleteLocationsCompleted As deleteLocationsCompletedEventHandler

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/createSessionWithCredentials", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function createSessionWithCredentials() As <System.Xml.Serialization.XmlElementAttribute("createSessionResult", IsNullable:=True)> CreateSessionResponse
        ' The empty array means the request carries no parameters. The string must match this
        ' method's name, because Invoke reads the SOAP attributes from the method with that name.
        Dim results() As Object = Me.Invoke("createSessionWithCredentials", New Object(-1) {})
        ' Element 0 holds the unwrapped return value; the response element is nillable, so this
        ' can be Nothing.
        Return CType(results(0), CreateSessionResponse)
    End Function

    '''<remarks/>
    Public Overloads Sub createSessionWithCredentialsAsync()
        ' Passing Nothing leaves the caller no way to tell concurrent calls apart in the
        ' completion event.
        Me.createSessionWithCredentialsAsync(Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub createSessionWithCredentialsAsync(ByVal userState As Object)
        ' The delegate is created only once, so repeated async calls do not allocate a new one.
        If (Me.createSessionWithCredentialsOperationCompleted Is Nothing) Then
            Me.createSessionWithCredentialsOperationCompleted = AddressOf Me.OncreateSessionWithCredentialsOperationCompleted
        End If
        ' The callback is posted through the context captured at call time, so handlers run on the
        ' caller's thread when a UI context exists. userState comes back unchanged in the event
        ' args.
        Me.InvokeAsync("createSessionWithCredentials", New Object(-1) {}, Me.createSessionWithCredentialsOperationCompleted, userState)
    End Sub

    Private Sub OncreateSessionWithCredentialsOperationCompleted(ByVal arg As Object)
        ' This is the event's hidden backing field; it is Nothing when no handler is attached, and
        ' then the result is dropped.
        If (Not (Me.createSessionWithCredentialsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are handed to the handler rather than thrown, so an async
            ' failure shows up only there.
            RaiseEvent createSessionWithCredentialsCompleted(Me, New createSessionWithCredentialsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.altalin.com/Schemas/tcmXML_1.0/createSession", RequestNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", ResponseNamespace:="http://www.altalin.com/Schemas/tcmXML_1.0", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function createSession(ByVal UserName As String, ByVal Password As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> CreateSessionResponse
        ' Values are matched to the SOAP parameters by position, so UserName must stay before
        ' Password.
        Dim results() As Object = Me.Invoke("createSession", New Object() {UserName, Password})
        Return CType(results(0), CreateSessionResponse)
    End Function

    '''<remarks/>
    Public Overloads Sub createSessionAsync(ByVal UserName As String, ByVal Password As String)
        Me.createSessionAsync(UserName, Password, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub createSessionAsync(ByVal UserName As String, ByVal Password As String, ByVal userState As Object)
        If (Me.createSessionOperationCompleted Is Nothing) Then
            Me.createSessionOperationCompleted = AddressOf Me.OncreateSessionOperationCompleted
        End If
        Me.InvokeAsync("createSession", New Object() {UserName, Password}, Me.createSessionOperationCompleted, userState)
    End Sub

End Class

End Namespace
