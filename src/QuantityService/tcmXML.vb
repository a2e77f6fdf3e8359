' A SOAP-over-HTTP client for one web service binding, with a slot for each operation's
' asynchronous completion callback. It adds a request context value and a per-client server
' certificate check to every call. The constructor reads the endpoint from application settings
' and turns on default credentials when that endpoint is on the local file system. The Url and
' UseDefaultCredentials properties share a flag, so that changing the Url undoes that automatic
' choice only if no caller has set credentials. Every outgoing request passes through
' GetWebRequest, which can add a Basic authorization header before any challenge arrives.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace QuantityService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="tcmXMLSoap", [Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")>  _
    Partial Public Class tcmXML
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the SendOrPostCallback that reports completion of the createSessionWithCredentials
        ''' operation; each field down to deleteLocationsOperationCompleted follows the same
        ''' pattern, one per web operation.
        ''' </summary>
        Private createSessionWithCredentialsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private createSessionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private killSessionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Backing store for RequestContextValue; it stays Nothing until a caller assigns it.
        ''' </summary>
        Private requestContextValueField As RequestContext
        
        Private getProjectListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectList2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectList3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectUnitsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectCalculationListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCostGroupListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLocationListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLocationList2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSpaceListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getGroupListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAssemblyQuantityTemplateListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChildAssemblyQuantityTemplateListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChildAssemblyQuantityListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAssemblyQuantityListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAssemblyInstanceListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAssemblyInstanceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChildItemQuantityListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChildItemQuantityTemplateListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getItemQuantityTemplateListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getItemListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setExternalDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getExternalDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private clearScheduleLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getScheduleLockListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getScheduleResourceLibraryListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getTaskTemplateLibraryListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getScheduleTaskListByLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setScheduleTaskListByLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addLocationListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectGroupListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getExternalDataListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteExternalDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setAssemblyTemplateListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setAssemblyQuantityListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setAssemblyQuantityListByLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteQuantitiesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private clearExistingQuantitiesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSourceListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addChildAssemblyTemplateListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setChildAssemblyTemplateListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addAssemblyTemplateListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addAssemblyTemplateList2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteAssemblyTemplatesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getNrOfActiveProjectsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setProjectActiveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectTagNamesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addProjectTagNamesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteProjectTagNamesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteLocationsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the constructor's automatic choice of default credentials for a local
        ''' endpoint is in force; the Url setter relies on this to tell that choice apart from one a
        ''' caller made.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Backing store for ServerCertificateValidationCallback; it is copied onto each request in
        ''' GetWebRequest.
        ''' </summary>
        Private serverCertificateValidationCallbackField As System.Net.Security.RemoteCertificateValidationCallback
        
        ''' <summary>
        ''' The base protocol calls this for each outgoing call. The result is cast to
        ''' HttpWebRequest so that the certificate callback and the header collection can be set on
        ''' it.
        ''' </summary>
        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            Dim request As System.Net.HttpWebRequest = CType(MyBase.GetWebRequest(uri),System.Net.HttpWebRequest)
            ' Setting the callback on the request rather than process-wide keeps the check to this
            ' client's own calls.
            request.ServerCertificateValidationCallback = Me.ServerCertificateValidationCallback
            ' With PreAuthenticate on, the Basic header is written up front, so the first request
            ' already carries it and no 401 round trip is needed.
            If Me.PreAuthenticate Then
                Dim credential As System.Net.NetworkCredential = Me.Credentials.GetCredential(uri, "Basic")
                If Not (credential Is Nothing) Then
                    ' The credential becomes "user:password", then UTF-8 bytes, then Base64. For
                    ' user "ann" and password "pw", "ann:pw" gives the header value "Basic
                    ' YW5uOnB3".
                    Dim authInfo As String = (credential.UserName + (":" + credential.Password))
                    Dim enc As System.Text.UTF8Encoding = New System.Text.UTF8Encoding
                    Dim buffer() As Byte = enc.GetBytes(authInfo)
                    request.Headers("Authorization") = ("Basic " + Convert.ToBase64String(buffer))
                Else
                    ' Failing here stops a pre-authenticated call from going out without a Basic
                    ' credential for this URI.
                    Throw New System.ApplicationException("No network credentials")
                End If
            End If
            Return request
        End Function
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings, so the address can change without
            ' recompiling.
            Me.Url = My.MySettings.Default.tcmToolbox_QuantityService_tcmXML
            ' For a local file-system endpoint, default credentials are switched on and the flag
            ' is left false. A later Url setter call can then switch them back off once the
            ' endpoint stops being local.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint, credentials count as explicitly decided, so the Url
                ' setter never changes them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Checks the server certificate of this client's requests only; Nothing leaves the check
        ''' to the default validation.
        ''' </summary>
        Friend Property ServerCertificateValidationCallback() As System.Net.Security.RemoteCertificateValidationCallback
            Get
                Return Me.serverCertificateValidationCallbackField
            End Get
            Set
                Me.serverCertificateValidationCallbackField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because this property uses Shadows, code that holds the client through a base-class
        ''' reference does not see it.
        ''' </summary>
        Public Shadows Property RequestContextValue() As RequestContext
            Get
                Return Me.requestContextValueField
            End Get
            Set
                Me.requestContextValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows means this setter runs only through a reference typed as this class, while a
        ''' base-typed reference writes the Url directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are switched off only when three things hold: the old Url is
                ' local, the flag is still false, and the new value is not local. For example,
                ' after construction with a local Url, assigning a remote Url turns them off. The
                ' flag stays false, but because the Url is no longer local, later assignments
                ' leave credentials alone. Switching back to a local Url does not turn them on
                ' again.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so the flag is not marked explicit
                    ' and still records an automatic decision.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, true or false, marks credentials as explicitly
        ''' chosen, so later Url changes never override them.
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
        
    End Class
    
End Namespace
