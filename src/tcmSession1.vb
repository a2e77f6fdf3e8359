Imports System.Runtime.InteropServices
Imports System.Web.Services.Configuration
Imports System.IO

''' <remarks>
''' WebService implementations
''' </remarks>
<Guid("F712771B-CC4A-42DC-BE52-EB086F2ABBEA"), ClassInterface(ClassInterfaceType.AutoDual)> _
Public Class tcmSession1
    'privates here

    'service instances
    Private msServerURLBase As String

    'altalin services
    Private moBaseService As tcmBaseService1
    ''' <summary>
    ''' Service clients are created once in the constructor and reused for the session's whole life.
    ''' Login and logout only change their URL, credentials and session ID. Every call below is
    ''' forwarded to one of these four clients.
    ''' </summary>
    Private moQuantityService As tcmQuantityService1
    Private moiLinkService As tcmiLinkService1
    ''' <summary>
    ''' This credentials object is filled in by login and handed by reference to all four clients.
    ''' Logout clears it from the clients by passing Nothing, not by resetting this object.
    ''' </summary>
    Private proUserCredentials As tcmUserCredentials
    ''' <summary>
    ''' Server version stored by login. The version-gated methods compare it against their minimum
    ''' version. It keeps its previous value when a login fails or when the version call does not
    ''' return OK.
    ''' </summary>
    Private proCurrentVersion As tcmServerVersion
    Private msProxyAddress As String
    Private msProxyPort As String
    Private msProxyUser As String
    Private msProxyPassword As String
    ''' <summary>
    ''' Integer form of the SSL switch. Any nonzero value turns certificate-error ignoring on,
    ''' combined by Or with the Boolean below.
    ''' </summary>
    Private msIgnoreSSLCertErrorFlag As Integer
    Private _IgnoreSSLCertErrors As Boolean

    'default timeout values for Microsoft.NET
    Private prResolveTimeout As Integer
    Private prConnectTimeout As Integer
    Private prSendTimeout As Integer
    Private prReceiveTimeout As Integer
    ''' <summary>
    ''' This flag is True from construction until SetHTTPTimeouts or the Timeout setter runs. While
    ''' it is True, the HTTP*Timeout properties return the constants below instead of the pr fields.
    ''' </summary>
    Private prUseHTTPTimeOutDefaults As Boolean

    'default timeout initializations for HTTP connection (all default values for Microsoft.NET are automatically set like this...)
    Private Const HTTP_RESOLVETIMEOUT_DEFAULT As Integer = 0
    ''' <summary>
    ''' 60 * 1000 = 60000. Connect uses this value, while send and receive both use 120 * 1000 =
    ''' 120000.
    ''' </summary>
    Private Const HTTP_CONNECTTIMEOUT_DEFAULT As Integer = 60 * 1000
    Private Const HTTP_SENDTIMEOUT_DEFAULT As Integer = 120 * 1000
    Private Const HTTP_RECEIVETIMEOUT_DEFAULT As Integer = 120 * 1000
    ''' <summary>
    ''' getServiceURL appends this suffix last, after the service path.
    ''' </summary>
    Private Const Address_WSDL = ".asmx?WSDL"
    ''' <summary>
    ''' All three service paths hold the same value. So the base, quantity and iLink clients all end
    ''' up with an identical URL for a given server.
    ''' </summary>
    Private Const Address_QuantityService = "quantityservice"
    Private Const Address_BaseService = "quantityservice"
    Private Const Address_iLinkService = "quantityservice"

    ''' <summary>
    ''' This client is pointed at the quantity service URL at login. It has no path constant of its
    ''' own.
    ''' </summary>
    Private _ConstructionPlanningService As tcmConstructionPlanningService1


    ''' <summary>
    ''' Sets up the clients, then turns on logging only when the log file exists beside the
    ''' executing assembly and holds non-blank text. Last, it registers TraceExtension so that SOAP
    ''' requests and responses can be dumped.
    ''' </summary>
    Public Sub New()

        'initialize services
        moBaseService = New tcmBaseService1
        moQuantityService = New tcmQuantityService1
        moiLinkService = New tcmiLinkService1
        proCurrentVersion = New tcmServerVersion
        proUserCredentials = New tcmUserCredentials
        _ConstructionPlanningService = New tcmConstructionPlanningService1
        ' Starting with this flag True means a login without prior timeout calls pushes the
        ' default constants to every client.
        prUseHTTPTimeOutDefaults = True
        'initialize logfile...
        puWriteLog = False
        Dim lsLogFileName As String
        lsLogFileName = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) + "\" + "WriteVelroLioLog.txt"
        If File.Exists(lsLogFileName) Then
            puLogFile = clsBWriteLog.ReadLogFileStringFromFile(lsLogFileName)
            ' A file with only whitespace leaves logging off, because Trim reduces it to length 0.
            If Len(Trim(puLogFile)) <> 0 Then
                'activate logging
                puWriteLog = True
            End If
        End If
        ' Priority 1 is the lowest value RegisterSoapExtension accepts. This runs on every
        ' construction of the class, not once per process.
        RegisterSoapExtension(GetType(TraceExtension), 1, PriorityGroup.High)
    End Sub

    Public ReadOnly Property QuantityService() As tcmQuantityService1
        Get
            QuantityService = moQuantityService
        End Get
    End Property

    Public ReadOnly Property iLinkService() As tcmiLinkService1
        Get
            iLinkService = moiLinkService
        End Get
    End Property

    Public ReadOnly Property ConstructionPlanningService() As tcmConstructionPlanningService1
        Get
            ConstructionPlanningService = _ConstructionPlanningService
        End Get
    End Property

    '.NET framework uses custom SoapExtension to dump requests and responses; no changes to the 
    ' base service classes are therefore necessary. This approach requires registration as shown below
    <System.Security.Permissions.ReflectionPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, Unrestricted:=True)>
    Public Shared Sub RegisterSoapExtension(ByVal type As Type, ByVal priority As Integer, ByVal [group] As PriorityGroup)

        ' The type is checked before the configuration is touched. A wrong type or priority
        ' therefore leaves the extension list unchanged.
        If Not type.IsSubclassOf(GetType(System.Web.Services.Protocols.SoapExtension)) Then
            Throw New System.ArgumentException("Type must be derived from SoapException.", "type")
        End If

        If priority < 1 Then
            Throw New System.ArgumentOutOfRangeException("priority", priority, "Priority must be greater or equal to 1.")
        End If

        ' WebServicesSection.Current is the process-wide web services configuration. The added
        ' extension applies to every SOAP client in the process, not just this session's.
        Dim config As WebServicesSection = WebServicesSection.Current

        ' Only .NET Framework has this field; Mono's collection is writable as long as it is not
        ' set read-only again below.
        Dim loReadOnlyField As System.Reflection.FieldInfo = GetType(System.Configuration.ConfigurationElementCollection).GetField("bReadOnly", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        ' Clears the non-public read-only flag so the Add below is accepted on .NET Framework.
        ' When the field is absent, the collection is assumed writable.
        If loReadOnlyField IsNot Nothing Then loReadOnlyField.SetValue(config.SoapExtensionTypes, False)

        ' add type explicitly
        config.SoapExtensionTypes.Add(New SoapExtensionTypeElement(type, priority, group))

        ' Calls the non-public ResetModified on the collection after the add. The collection is
        ' then made read-only again, but only if its flag was cleared above.
        GetType(System.Configuration.ConfigurationElement).GetMethod("ResetModified", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).Invoke(config.SoapExtensionTypes, Nothing)
        If loReadOnlyField IsNot Nothing Then GetType(System.Configuration.ConfigurationElement).GetMethod("SetReadOnly", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).Invoke(config.SoapExtensionTypes, Nothing)
    End Sub


    Public ReadOnly Property isLoggedIn() As Boolean
        Get
            ' A field that was never set is Nothing, and Nothing = "" is True in VB. So this
            ' reports False before any login, after a failed login and after a successful logout.
            If (msServerURLBase = "") Then isLoggedIn = False Else isLoggedIn = True
        End Get
    End Property

    Public ReadOnly Property ProxyAddress() As String
        Get
            ProxyAddress = msProxyAddress
        End Get
    End Property
    Public ReadOnly Property ProxyPort() As String
        Get
            ProxyPort = msProxyPort
        End Get
    End Property
    Public ReadOnly Property ProxyUser() As String
        Get
            ProxyUser = msProxyUser
        End Get
    End Property
    Public ReadOnly Property ProxyPassword() As String
        Get
            ProxyPassword = msProxyPassword
        End Get
    End Property

    Public ReadOnly Property LastRequest() As String
        Get
            ' Returns modLastRequest, which is filled outside this class. It is not updated by any
            ' method shown here.
            LastRequest = modLastRequest
        End Get
    End Property

    Public ReadOnly Property LastResponse() As String
        Get
            LastResponse = modLastResponse
        End Get
    End Property

    Public Function getVersion(ByVal ServerURL As String) As tcmResult
        ' This passes ServerURL explicitly, so the version can be read from a server other than
        ' the one stored by login.
        getVersion = moBaseService.getVersion(getServiceURL(tcmServices.tcmServiceBase, ServerURL))
    End Function

    ''' <summary>
    ''' Pushes the proxy settings to all four clients, then caches them for the Proxy* getters. The
    ''' log line records only address and port, not user or password.
    ''' </summary>
    Public Sub setProxyConfiguration(ByVal ProxyAddress As String, ByVal ProxyPort As String, ByVal ProxyUser As String, ByVal ProxyPassword As String)
        moBaseService.setProxyConfiguration(ProxyAddress, ProxyPort, ProxyUser, ProxyPassword)
        moQuantityService.setProxyConfiguration(ProxyAddress, ProxyPort, ProxyUser, ProxyPassword)
        moiLinkService.setProxyConfiguration(ProxyAddress, ProxyPort, ProxyUser, ProxyPassword)
        _ConstructionPlanningService.setProxyConfiguration(ProxyAddress, ProxyPort, ProxyUser, ProxyPassword)
        msProxyAddress = ProxyAddress
        msProxyPort = ProxyPort
        msProxyUser = ProxyUser
        msProxyPassword = ProxyPassword
        clsBWriteLog.WriteToLog(Now & vbTab & "setProxy: " & ProxyAddress & ":" & ProxyPort)
    End Sub

    ''' <summary>
    ''' Resets every client and blanks the cached values. After this, the Proxy* getters return ""
    ''' rather than Nothing.
    ''' </summary>
    Public Sub deleteProxyConfiguration()
        moBaseService.deleteProxyConfiguration()
        moQuantityService.deleteProxyConfiguration()
        moiLinkService.deleteProxyConfiguration()
        _ConstructionPlanningService.deleteProxyConfiguration()
        msProxyAddress = ""
        msProxyPort = ""
        msProxyUser = ""
        msProxyPassword = ""
        clsBWriteLog.WriteToLog(Now & vbTab & "deleteProxy ")
    End Sub

    ''' <summary>
    ''' Stores the integer flag and reapplies the combined setting at once. The order of this call
    ''' and the IgnoreSSLCertErrors property does not matter, because both feed the same Or.
    ''' </summary>
    Public Sub SetIgnoreServerSSLCertErrorFlag(ByVal IgnoreSSLCertErrorFlag As Integer)
        msIgnoreSSLCertErrorFlag = IgnoreSSLCertErrorFlag
        SetIgnoreSSLCertError()
    End Sub

    Public Property IgnoreSSLCertErrors() As Boolean
        Get
            IgnoreSSLCertErrors = _IgnoreSSLCertErrors
        End Get
        Set(ByVal value As Boolean)
            _IgnoreSSLCertErrors = value
            SetIgnoreSSLCertError()
        End Set
    End Property

    Public Function getIgnoreServerSSLCertErrorFlag() As Integer
        getIgnoreServerSSLCertErrorFlag = msIgnoreSSLCertErrorFlag
    End Function

    ''' <summary>
    ''' Stores the four values and switches off the defaults. It then pushes the values straight to
    ''' all four clients, so a later login skips its default-timeout block.
    ''' </summary>
    Public Sub SetHTTPTimeouts(ByVal ResolveTimeout As Integer, ByVal ConnectTimeout As Integer, ByVal SendTimeout As Integer, ByVal ReceiveTimeout As Integer)
        prResolveTimeout = ResolveTimeout
        prConnectTimeout = ConnectTimeout
        prSendTimeout = SendTimeout
        prReceiveTimeout = ReceiveTimeout
        prUseHTTPTimeOutDefaults = False
        moBaseService.SetHTTPTimeouts(ResolveTimeout, ConnectTimeout, SendTimeout, ReceiveTimeout)
        moQuantityService.SetHTTPTimeouts(ResolveTimeout, ConnectTimeout, SendTimeout, ReceiveTimeout)
        moiLinkService.SetHTTPTimeouts(ResolveTimeout, ConnectTimeout, SendTimeout, ReceiveTimeout)
        _ConstructionPlanningService.SetHTTPTimeouts(ResolveTimeout, ConnectTimeout, SendTimeout, ReceiveTimeout)
        clsBWriteLog.WriteToLog(Now & vbTab & "SetHTTPTimeouts, Receivetimeout: " & ReceiveTimeout)
    End Sub

    ''' <summary>
    ''' The getter returns only the receive timeout. The setter switches off the defaults but leaves
    ''' resolve, connect and send at their stored fields, which are 0 unless SetHTTPTimeouts ran.
    ''' </summary>
    Public Property Timeout() As Integer
        Get
            Timeout = prReceiveTimeout
        End Get
        Set(ByVal Value As Integer)
            prReceiveTimeout = Value
            prUseHTTPTimeOutDefaults = False
            ' Timeout here reads back through the getter, which returns the value just stored in
            ' prReceiveTimeout.
            moBaseService.SetTimeout(Timeout)
            moQuantityService.SetTimeout(Timeout)
            moiLinkService.SetTimeout(Timeout)
            _ConstructionPlanningService.SetTimeout(Timeout)
            clsBWriteLog.WriteToLog(Now & vbTab & "Timeout: " & Value)
        End Set
    End Property
    ''' <summary>
    ''' Reports the effective values, either the defaults or the stored fields. For example, after
    ''' only Timeout = 30000 is set, this returns 0, 0, 0, 30000.
    ''' </summary>
    Public Sub getHTTPTimeouts(ByRef ResolveTimeout As Integer, ByRef ConnectTimeout As Integer, ByRef SendTimeout As Integer, ByRef ReceiveTimeout As Integer)
        ResolveTimeout = HTTPResolveTimeout
        ConnectTimeout = HTTPConnectTimeout
        SendTimeout = HTTPSendTimeout
        ReceiveTimeout = HTTPReceiveTimeout
    End Sub

    ''' <summary>
    ''' The base client gets its URL and credentials first, because createSession is called on it.
    ''' Only when the session is OK are the other three clients given credentials, URL, session ID,
    ''' the base client and the server version. A failed session rolls back the base client and the
    ''' stored URL.
    ''' </summary>
    Public Function login(ByVal ServerURL As String, ByVal UserName As String, ByVal Password As String) As tcmResult
        Dim loResultVersion As tcmResult
        Dim loResultSession As tcmResult
        Dim loSessionID As tcmSessionID

        ' The URL must be stored before getServiceURL is called without a base URL, since that
        ' call reads this field.
        msServerURLBase = ServerURL
        'init using the proper user credentials
        moBaseService.setServiceURL(getServiceURL(tcmServices.tcmServiceBase))

        'initialize HTTP timeouts first
        If prUseHTTPTimeOutDefaults Then
            ' Runs only while defaults are still active. If the caller set timeouts earlier, the
            ' clients already hold those values.
            moBaseService.SetHTTPTimeouts(HTTPResolveTimeout, HTTPConnectTimeout, HTTPSendTimeout, HTTPReceiveTimeout)
            moQuantityService.SetHTTPTimeouts(HTTPResolveTimeout, HTTPConnectTimeout, HTTPSendTimeout, HTTPReceiveTimeout)
            moiLinkService.SetHTTPTimeouts(HTTPResolveTimeout, HTTPConnectTimeout, HTTPSendTimeout, HTTPReceiveTimeout)
            _ConstructionPlanningService.SetHTTPTimeouts(HTTPResolveTimeout, HTTPConnectTimeout, HTTPSendTimeout, HTTPReceiveTimeout)
        End If

        proUserCredentials.InitializeUserCredentials(UserName, Password)
        moBaseService.setUserCredentials(proUserCredentials)
        ' The version result is fetched before the session but only used after the session
        ' succeeds.
        loResultVersion = getVersion(ServerURL)
        'use this service later on to check on version dependencies...
        loResultSession = moBaseService.createSession()

        If loResultSession.ResultType = tcmResult.tcmResultType.tcmResultOK Then

            'assign user credentials to services
            moQuantityService.setUserCredentials(proUserCredentials)
            moiLinkService.setUserCredentials(proUserCredentials)
            _ConstructionPlanningService.setUserCredentials(proUserCredentials)

            If (loResultVersion.ResultType = tcmResult.tcmResultType.tcmResultOK) Then 'Version opvragen
                ' Becomes the version that CheckVersions compares against in the gated methods,
                ' and is also handed to each client.
                proCurrentVersion = CType(loResultVersion.Payload, tcmServerVersion) 'Versie opslaan
            End If

            loSessionID = CType(loResultSession.Payload, tcmSessionID)

            'assing sessionID and baseservice reference
            moQuantityService.setServiceURL(getServiceURL(tcmServices.tcmServiceQuantity))
            moQuantityService.setSessionID(loSessionID.SessionID)
            moQuantityService.setBaseService(moBaseService)
            moQuantityService.setCurrentVersion(proCurrentVersion)
            moiLinkService.setServiceURL(getServiceURL(tcmServices.tcmServiceiLink))
            moiLinkService.setSessionID(loSessionID.SessionID)
            moiLinkService.setBaseService(moBaseService)
            moiLinkService.setCurrentVersion(proCurrentVersion)
            ' The construction planning client shares the quantity service URL.
            _ConstructionPlanningService.setServiceURL(getServiceURL(tcmServices.tcmServiceQuantity))
            _ConstructionPlanningService.setSessionID(loSessionID.SessionID)
            _ConstructionPlanningService.setBaseService(moBaseService)
            _ConstructionPlanningService.setCurrentVersion(proCurrentVersion)
        Else
            ' Clears the base client so that isLoggedIn reports False and no credentials linger
            ' after a rejected login.
            moBaseService.setServiceURL("")
            moBaseService.setUserCredentials(Nothing)
            msServerURLBase = ""
        End If

        ' The caller gets the session result, not the version result. A version failure alone does
        ' not fail the login.
        login = loResultSession

        loResultVersion = Nothing
    End Function

    Public Function logout() As tcmResult
        Dim loResult As tcmResult

        ' Session state is cleared only when the server confirms the kill. On any other result,
        ' the URL, session IDs and credentials stay in place and isLoggedIn remains True.
        loResult = moBaseService.killSession()

        If loResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
            moBaseService.setUserCredentials(Nothing)

            moQuantityService.setUserCredentials(Nothing)
            moiLinkService.setUserCredentials(Nothing)
            _ConstructionPlanningService.setUserCredentials(Nothing)

            msServerURLBase = ""
            moQuantityService.setServiceURL("")
            moQuantityService.setSessionID("")
            moiLinkService.setServiceURL("")
            moiLinkService.setSessionID("")
            _ConstructionPlanningService.setServiceURL("")
            _ConstructionPlanningService.setSessionID("")
            moBaseService.setServiceURL("")
        End If

        logout = loResult

    End Function

    ''' <summary>
    ''' Each version-gated method builds its minimum version and checks it against the version
    ''' stored at login. When the check fails, it returns a fresh tcmResult that carries the
    ''' invalid-version error instead of calling the server. This method and the next three require
    ''' 1.0.25.
    ''' </summary>
    Public Function getExternalData(ByVal CalculationID As String, ByVal ParentType As String, ByVal ParentID As String, ByVal Name As String) As tcmResult
        Dim loResult As New tcmResult
        Dim loError As New tcmErrorMessage
        Dim loVersion As New tcmServerVersion(1, 0, 25)

        If (tcmBaseService1.CheckVersions(loVersion, proCurrentVersion)) Then
            getExternalData = moBaseService.getExternalData(CalculationID, ParentType, ParentID, Name)
        Else
            loError = moBaseService.getError_InvalidServerVersion(loVersion, proCurrentVersion)
            loResult.setErrorMessage(loError)
            getExternalData = loResult
        End If

        loError = Nothing
        loVersion = Nothing

    End Function

    ''' <summary>
    ''' Same gate as getExternalData, with minimum version 1.0.25. GetData is passed through
    ''' unchanged.
    ''' </summary>
    Public Function getExternalDataList(ByVal CalculationID As String, ByVal ParentType As String, ByVal ParentID As String, ByVal GetData As Boolean) As tcmResult
        Dim loResult As New tcmResult
        Dim loError As New tcmErrorMessage
        Dim loVersion As New tcmServerVersion(1, 0, 25)

        If (tcmBaseService1.CheckVersions(loVersion, proCurrentVersion)) Then
            getExternalDataList = moBaseService.getExternalDataList(CalculationID, ParentType, ParentID, GetData)
        Else
            loError = moBaseService.getError_InvalidServerVersion(loVersion, proCurrentVersion)
            loResult.setErrorMessage(loError)
            getExternalDataList = loResult
        End If

        loError = Nothing
        loVersion = Nothing

    End Function

    ''' <summary>
    ''' Same gate with minimum version 1.0.25. The write is forwarded only when the stored server
    ''' version passes CheckVersions.
    ''' </summary>
    Public Function setExternalData(ByVal CalculationID As String, ByVal ParentType As String, ByVal ParentID As String, ByVal SourceName As String, ByVal Name As String, ByVal Data As String) As tcmResult
        Dim loResult As New tcmResult
        Dim loError As New tcmErrorMessage
        Dim loVersion As New tcmServerVersion(1, 0, 25)

        If (tcmBaseService1.CheckVersions(loVersion, proCurrentVersion)) Then
            setExternalData = moBaseService.setExternalData(CalculationID, ParentType, ParentID, SourceName, Name, Data)
        Else
            loError = moBaseService.getError_InvalidServerVersion(loVersion, proCurrentVersion)
            loResult.setErrorMessage(loError)
            setExternalData = loResult
        End If

        loError = Nothing
        loVersion = Nothing

    End Function

    ''' <summary>
    ''' Same gate with minimum version 1.0.25, applied before any delete is sent.
    ''' </summary>
    Public Function deleteExternalData(ByVal CalculationID As String, ByVal ParentType As String, ByVal ParentID As String, ByVal Name As String) As tcmResult
        Dim loResult As New tcmResult
        Dim loError As New tcmErrorMessage
        Dim loVersion As New tcmServerVersion(1, 0, 25)

        If (tcmBaseService1.CheckVersions(loVersion, proCurrentVersion)) Then
            deleteExternalData = moBaseService.deleteExternalData(CalculationID, ParentType, ParentID, Name)
        Else
            loError = moBaseService.getError_InvalidServerVersion(loVersion, proCurrentVersion)
            loResult.setErrorMessage(loError)
            deleteExternalData = loResult
        End If

        loError = Nothing
        loVersion = Nothing

    End Function

    ''' <summary>
    ''' From here the ungated methods forward straight to the base client with no version check.
    ''' They depend on a prior successful login for the base client's URL and credentials.
    ''' </summary>
    Public Function getNrOfActiveProjects() As tcmResult
        getNrOfActiveProjects = moBaseService.getNrOfActiveProjects()
    End Function

    Public Function getProjectGroupList() As tcmResult
        getProjectGroupList = moBaseService.getProjectGroupList()
    End Function

    Public Function getProjectTagNames(ByVal ProjectID As String, ByVal AssemblyType As String) As tcmResult
        getProjectTagNames = moBaseService.getProjectTagNames(ProjectID, AssemblyType)
    End Function

    Public Function addProjectTagNames(ByVal ProjectID As String, ByVal AssemblyType As String, ByVal ProjectTagNames As tcmProjectTagNames) As tcmResult
        addProjectTagNames = moBaseService.addProjectTagNames(ProjectID, AssemblyType, ProjectTagNames)
    End Function

    Public Function addProject(ByVal ProjectGroup As String, ByVal Number As String, ByVal Name As String) As tcmResult
        addProject = moBaseService.addProject(ProjectGroup, Number, Name)
    End Function


    Public Function deleteProjectTagNames(ByVal ProjectID As String, ByVal AssemblyType As String) As tcmResult
        deleteProjectTagNames = moBaseService.deleteProjectTagNames(ProjectID, AssemblyType)
    End Function

    Public Function setProjectActive(ByVal ProjectID As String, ByVal IsActive As Boolean) As tcmResult
        setProjectActive = moBaseService.setProjectActive(ProjectID, IsActive)
    End Function

    Public Function addLocationList(ByVal ProjectID As String, ByVal LocationList As tcmLocationList) As tcmResult
        addLocationList = moBaseService.addLocationList(ProjectID, LocationList)
    End Function
    Public Function deleteProject(ByVal ProjectID As String) As tcmResult
        deleteProject = moBaseService.deleteProject(ProjectID)
    End Function
    Public Function deleteLocations(ByVal ProjectID As String) As tcmResult
        deleteLocations = moBaseService.deleteLocations(ProjectID)
    End Function


    Public Function getProjectList() As tcmResult
        getProjectList = moBaseService.getProjectList()
    End Function

    ''' <summary>
    ''' Gated at 1.0.25. ActiveProjectsOnly defaults to True when the caller omits it.
    ''' </summary>
    Public Function getProjectList2(ByVal WithDetails As Boolean, Optional ByVal ActiveProjectsOnly As Boolean = True) As tcmResult
        Dim loResult As New tcmResult
        Dim loError As New tcmErrorMessage
        Dim loVersion As New tcmServerVersion(1, 0, 25)

        If (tcmBaseService1.CheckVersions(loVersion, proCurrentVersion)) Then
            getProjectList2 = moBaseService.getProjectList2(WithDetails, ActiveProjectsOnly)
        Else
            loError = moBaseService.getError_InvalidServerVersion(loVersion, proCurrentVersion)
            loResult.setErrorMessage(loError)
            getProjectList2 = loResult
        End If

        loError = Nothing
        loVersion = Nothing
    End Function

    ''' <summary>
    ''' Gated at 1.0.35, a higher minimum than getProjectList2. Status defaults to "ALL".
    ''' </summary>
    Public Function getProjectList3(ByVal WithDetails As Boolean, Optional ByVal ActiveProjectsOnly As Boolean = True, Optional ByVal Status As String = "ALL") As tcmResult
        Dim loResult As New tcmResult
        Dim loError As New tcmErrorMessage
        Dim loVersion As New tcmServerVersion(1, 0, 35)

        If (tcmBaseService1.CheckVersions(loVersion, proCurrentVersion)) Then
            getProjectList3 = moBaseService.getProjectList3(WithDetails, ActiveProjectsOnly, Status)
        Else
            loError = moBaseService.getError_InvalidServerVersion(loVersion, proCurrentVersion)
            loResult.setErrorMessage(loError)
            getProjectList3 = loResult
        End If

        loError = Nothing
        loVersion = Nothing
    End Function

    ''' <summary>
    ''' Gated at 1.0.35.
    ''' </summary>
    Public Function getLocationList2(ByVal ProjectID As String) As tcmResult
        Dim loResult As New tcmResult
        Dim loError As New tcmErrorMessage
        Dim loVersion As New tcmServerVersion(1, 0, 35)

        If (tcmBaseService1.CheckVersions(loVersion, proCurrentVersion)) Then
            getLocationList2 = moBaseService.getLocationList2(ProjectID)
        Else
            loError = moBaseService.getError_InvalidServerVersion(loVersion, proCurrentVersion)
            loResult.setErrorMessage(loError)
            getLocationList2 = loResult
        End If

        loError = Nothing
        loVersion = Nothing
    End Function

    ''' <summary>
    ''' Gated at 1.0.42, the highest minimum in the class. It always asks for
    ''' DetailsWithDescription, so the caller cannot choose a detail level.
    ''' </summary>
    Public Function getSpaceList(ByVal ProjectID As String) As tcmResult
        Dim loResult As New tcmResult
        Dim loError As New tcmErrorMessage
        'Check Version Requirements here
        Dim loVersion As New tcmServerVersion(1, 0, 42)

        If (tcmBaseService1.CheckVersions(loVersion, proCurrentVersion)) Then
            getSpaceList = moBaseService.getSpaceList(ProjectID, LocationDetailOption.DetailsWithDescription)
        Else
            loError = moBaseService.getError_InvalidServerVersion(loVersion, proCurrentVersion)
            loResult.setErrorMessage(loError)
            getSpaceList = loResult
        End If

        loError = Nothing
        loVersion = Nothing
    End Function

    Public Function getProjectUnits(ByVal ProjectID As String) As tcmResult
        getProjectUnits = moBaseService.getProjectUnits(ProjectID)
    End Function

    ''' <summary>
    ''' The base client takes an integer here, so True becomes 1 and False becomes 0.
    ''' </summary>
    Public Function getProjectCalculationList(ByVal ProjectID As String, ByVal Description As Boolean) As tcmResult
        Dim liDescription As Integer

        If Description Then
            liDescription = 1
        Else
            liDescription = 0
        End If
        getProjectCalculationList = moBaseService.getProjectCalculationList(ProjectID, liDescription)
    End Function

    ''' <summary>
    ''' Chains to the parameterless constructor first, so clients, logging and SOAP registration are
    ''' in place before the installation path is stored.
    ''' </summary>
    Public Sub New(ByVal InstallationPath As String)
        Me.New()
        SDK_Session.strComponentPath = InstallationPath

    End Sub
    'hidden
    Private ReadOnly Property HTTPResolveTimeout() As Integer
        Get
            ' Each of the four HTTP*Timeout properties picks the constant while defaults are on
            ' and the stored field otherwise. These values feed both login and getHTTPTimeouts.
            If prUseHTTPTimeOutDefaults Then HTTPResolveTimeout = HTTP_RESOLVETIMEOUT_DEFAULT Else HTTPResolveTimeout = prResolveTimeout
        End Get
    End Property

    Private ReadOnly Property HTTPConnectTimeout() As Integer
        Get
            If prUseHTTPTimeOutDefaults Then HTTPConnectTimeout = HTTP_CONNECTTIMEOUT_DEFAULT Else HTTPConnectTimeout = prConnectTimeout
        End Get
    End Property

    Private ReadOnly Property HTTPSendTimeout() As Integer
        Get
            If prUseHTTPTimeOutDefaults Then HTTPSendTimeout = HTTP_SENDTIMEOUT_DEFAULT Else HTTPSendTimeout = prSendTimeout
        End Get
    End Property

    Private ReadOnly Property HTTPReceiveTimeout() As Integer
        Get
            If prUseHTTPTimeOutDefaults Then HTTPReceiveTimeout = HTTP_RECEIVETIMEOUT_DEFAULT Else HTTPReceiveTimeout = prReceiveTimeout
        End Get
    End Property

    Private Sub SetIgnoreSSLCertError()
        ' Only the base client receives this setting. For example, IgnoreSSLCertErrors = False
        ' with flag 2 still sends True.
        moBaseService.SetIgnoreSSLCertErrors(_IgnoreSSLCertErrors Or msIgnoreSSLCertErrorFlag <> 0)
    End Sub

    ''' <summary>
    ''' With an empty BaseURL, the URL stored by login is used. A trailing slash is added when it is
    ''' missing, then the service path and the WSDL suffix. For example, base "x" with the quantity
    ''' service gives "x/quantityservice.asmx?WSDL", and base "x/" gives the same result.
    ''' </summary>
    Private Function getServiceURL(ByVal eService As tcmServices, Optional ByVal BaseURL As String = "") As String
        'bepalen basis URL
        If BaseURL = "" Then
            getServiceURL = msServerURLBase
        Else
            getServiceURL = BaseURL
        End If
        ' If neither BaseURL nor the stored URL is set, Right$ of an empty string is "". The
        ' result then starts with "/".
        If (Right$(getServiceURL, 1) <> "/") Then getServiceURL &= "/"

        'bepalen service name
        If eService = tcmServices.tcmServiceBase Then getServiceURL = getServiceURL & Address_BaseService
        If eService = tcmServices.tcmServiceQuantity Then getServiceURL = getServiceURL & Address_QuantityService
        If eService = tcmServices.tcmServiceiLink Then getServiceURL = getServiceURL & Address_iLinkService

        'add extenion
        getServiceURL = getServiceURL & Address_WSDL
    End Function

End Class
