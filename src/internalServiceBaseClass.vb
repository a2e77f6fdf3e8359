''' <summary>
''' Holds the connection state that service wrapper classes share: user credentials, the service
''' URL, a session ID, the server version and a tcmBaseService1 that makes the calls. The
''' constructor creates its own tcmBaseService1 and a tcmServerVersion whose parts are all 0. The
''' Friend setters replace these objects or fill in the other fields from inside the assembly. Proxy
''' and timeout settings go to whichever tcmBaseService1 is held at the moment of the call. An
''' object installed later through setBaseService does not receive settings made earlier. Derived
''' classes such as tcmQuantityService1 read moBaseService and proCurrentVersion directly.
''' </summary>
Public Class internalServiceBaseClass
    Friend proUserCredentials As tcmUserCredentials
    Friend moBaseService As tcmBaseService1
    Friend proCurrentVersion As tcmServerVersion
    Friend msServiceURL As String
    Friend sSessionID As String

    Public Sub New()
        moBaseService = New tcmBaseService1()
        proCurrentVersion = New tcmServerVersion
    End Sub

    Friend Sub setUserCredentials(ByVal voUserCredentials As tcmUserCredentials)
        proUserCredentials = Nothing
        If voUserCredentials IsNot Nothing Then proUserCredentials = voUserCredentials
    End Sub

    Friend Sub setServiceURL(ByVal Service As String)
        msServiceURL = Service
    End Sub

    Friend Sub setSessionID(ByVal SessionID As String)
        sSessionID = SessionID
    End Sub

    Friend Sub setBaseService(ByRef BaseService As tcmBaseService1)
        moBaseService = BaseService
    End Sub

    Friend Sub setCurrentVersion(ByVal voCurrentVersion As tcmServerVersion)
        proCurrentVersion = voCurrentVersion
    End Sub

    Friend Sub setProxyConfiguration(ByVal ProxyAddress As String, ByVal ProxyPort As String, ByVal ProxyUser As String, ByVal ProxyPassword As String)
        moBaseService.setProxyConfiguration(ProxyAddress, ProxyPort, ProxyUser, ProxyPassword)
    End Sub

    Friend Sub deleteProxyConfiguration()
        moBaseService.deleteProxyConfiguration()
    End Sub

    Friend Sub SetHTTPTimeouts(ByVal ResolveTimeout As Integer, ByVal ConnectTimeout As Integer, ByVal SendTimeout As Integer, ByVal ReceiveTimeout As Integer)
        moBaseService.SetHTTPTimeouts(ResolveTimeout, ConnectTimeout, SendTimeout, ReceiveTimeout)
    End Sub

    Friend Sub SetTimeout(ByVal ReceiveTimeout As Integer)
        moBaseService.SetTimeout(ReceiveTimeout)
    End Sub

End Class
