' Wraps a SOAP quantity service for one logged-in session. It keeps the service URL, credentials,
' proxy, certificate and timeout settings and the current session ID, and builds a fresh client
' carrying a request-context header for every call. Callers set the URL and credentials, call
' createSession to fill msSessionID, then use the service methods. Most of these refuse to run
' without a session, call the service once, and on a session-expired SOAP fault log in again and
' repeat the call exactly once. Results come back as tcmResult values marked OK, Empty or Error,
' with server arrays loaded into local list types through loadFromType. The add-quantity methods
' first read the stored quantities, add them into the caller's list and then write the totals.
Imports VelroLio.PublicEnumerations

Friend Class tcmBaseService1
    ''' <summary>
    ''' Used twice: createSession reads it for the login, and every client built while IsWindowsAuth
    ''' is True gets it as HTTP Basic credentials. It is Nothing until setUserCredentials is given a
    ''' value.
    ''' </summary>
    Private proUserCredentials As tcmUserCredentials
    ''' <summary>
    ''' This instance is used only to ask whether a SOAP fault means the session expired. Converting
    ''' faults and exceptions into error messages goes through shared members of the same type
    ''' instead.
    ''' </summary>
    Private moService1 As tcmService1
    ''' <summary>
    ''' The endpoint for every client built through the three-argument
    ''' ReturnQuantityServiceReference. getVersion does not use it and passes its own URL.
    ''' </summary>
    Private msServiceURL As String
    ''' <summary>
    ''' The current server session, where an empty string means not logged in. createSession empties
    ''' it before logging in and sets it only on success. killSession empties it only after a
    ''' successful logout. Nearly every service method checks it first and then sends it in the
    ''' request header.
    ''' </summary>
    Private msSessionID As String
    ''' <summary>
    ''' Proxy settings as setProxyConfiguration stored them. The port stays text until a client is
    ''' built. These values take effect only while mbUseProxy is True.
    ''' </summary>
    Private msProxyAddress As String
    Private msProxyPort As String
    Private msProxyUser As String
    Private msProxyPassword As String
    Private mbUseProxy As Boolean = False
    ''' <summary>
    ''' When True, each client built afterwards gets a certificate callback and its own connection
    ''' group (see ReturnQuantityServiceReference). Clients that already exist are not changed.
    ''' </summary>
    Private mbIgnoreSSLCertErrors As Boolean
    Private prResolveTimeout As Integer
    Private prConnectTimeout As Integer
    Private prSendTimeout As Integer
    ''' <summary>
    ''' Becomes the Timeout of every new client. Zero or a negative value maps to -1, which the SOAP
    ''' client treats as no time limit. SetHTTPTimeouts and SetTimeout both write this field, so the
    ''' later call wins.
    ''' </summary>
    Private prReceiveTimeout As Integer

    ''' <summary>
    ''' Creates only the helper used for expiry checks. No URL, credentials or session exist yet, so
    ''' setServiceURL, setUserCredentials and createSession must run before any session-bound call
    ''' can succeed.
    ''' </summary>
    Friend Sub New()
        moService1 = New tcmService1()
    End Sub

    ''' <summary>
    ''' Builds the error that session-bound methods return without contacting the server when
    ''' msSessionID is empty. A new object is created on each call, so a caller may keep or change
    ''' the returned error without affecting later results.
    ''' </summary>
    Private Function getError_NoSession() As tcmErrorMessage
        Dim muError As New tcmErrorMessage()
        muError.populate("0000", "tcmToolbox 1.0", "Not Logged In", Nothing)
        Return muError
    End Function

    ''' <summary>
    ''' Scans the composite list in order and returns the instance of the first composite whose
    ''' template ID, converted with CInt, equals vID. It returns Nothing when nothing matches or the
    ''' list is empty. A template ID that is not numeric throws, and each caller's Try turns that
    ''' into an error result. Example: IDs "7", "12", "12" with vID 12 give the instance of the
    ''' second composite.
    ''' </summary>
    Private Function GetAssemblyInstanceFromList(voAssemblyCompositeList As tcmAssemblyCompositeList, _
                                                 vID As Integer) As tcmAssemblyInstance
        Dim moResult As tcmAssemblyInstance = Nothing

        For Each moAssemblyComp As tcmAssemblyComposite In voAssemblyCompositeList
            If CInt(moAssemblyComp.AssemblyTemplate.ID) = vID Then
                moResult = moAssemblyComp.AssemblyInstance
                Exit For
            End If
        Next

        Return moResult
    End Function

    ''' <summary>
    ''' Compares codes case-insensitively through UCase, so "a1" matches "A1". The loop does not
    ''' stop at a match, so when several locations share a code the last one is returned. Nothing
    ''' means no match. LocationList must not be Nothing, which the caller checks before calling.
    ''' </summary>
    Private Function GetLocationFromInstance(voAssemblyInstance As tcmAssemblyInstance, _
                                             vLocationCode As String) As tcmLocation
        Dim moResult As tcmLocation = Nothing

        For Each moLocation As tcmLocation In voAssemblyInstance.LocationList
            If UCase(moLocation.Code) = UCase(vLocationCode) Then
                moResult = moLocation
            End If
        Next

        Return moResult
    End Function

    ''' <summary>
    ''' Adds the server's current quantities into the caller's instances in place, so that writing
    ''' the list afterwards stores totals rather than replacements. Instances are paired with
    ''' current data by template ID. Unpaired instances, and pairs where either side lacks a
    ''' Quantity, keep their own values. Example: the caller sends 5 for template 12 and the server
    ''' holds 3, so the instance ends at 8. If an exception stops the loop, earlier instances have
    ''' already been changed.
    ''' </summary>
    Private Function SumAssemblyInstanceQuantities(ByRef voAssemblyInstanceList As tcmAssemblyInstanceList, _
                                                   voCurrentQuantities As tcmAssemblyCompositeList, _
                                                   vCalculationID As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moError As New tcmErrorMessage()
        Dim muCurAssemblyInstance As tcmAssemblyInstance
        Dim muChildAssemblyInstance As tcmAssemblyInstance
        Dim miTemplateID As Integer
        Dim miChildTemplateID As Integer
        Dim moChildCreatedQuantities As New tcmResult()
        Dim moChildQuantityList As New tcmAssemblyCompositeList()

        Try

            ' Set to OK at the start. Only the exception handler below changes it, so a child
            ' lookup that returns Empty or Error does not fail the sum.
            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)

            For Each moAssemblyInstance As tcmAssemblyInstance In voAssemblyInstanceList
                miTemplateID = moAssemblyInstance.TemplateID

                ' Looks up the stored data for the same template. Without it, the incoming
                ' instance and its children are left exactly as the caller supplied them.
                muCurAssemblyInstance = GetAssemblyInstanceFromList(voCurrentQuantities, miTemplateID)

                If Not IsNothing(muCurAssemblyInstance) Then
                    If Not IsNothing(moAssemblyInstance.Quantity) AndAlso _
                       Not IsNothing(muCurAssemblyInstance.Quantity) Then

                        ' The addition writes into the caller's object, so after return the caller
                        ' sees the total and setAssemblyQuantityList sends it.
                        moAssemblyInstance.Quantity.Value += muCurAssemblyInstance.Quantity.Value

                    End If

                    ' Only building elements that carry child instances get a second pass. Their
                    ' children's stored quantities are fetched from the server, one request per
                    ' such parent, and added in the same way by child template ID.
                    If moAssemblyInstance.AssemblyType = "BUILDINGELEMENT" AndAlso
                       Not IsNothing(moAssemblyInstance.AssemblyInstanceList) AndAlso
                       moAssemblyInstance.AssemblyInstanceList.Count() > 0 Then

                        ' Uses the same filter arguments that addAssemblyQuantityList uses for the
                        ' top-level read. If this comes back Empty or Error, the children keep
                        ' their incoming quantities and the overall result stays OK.
                        moChildCreatedQuantities = getChildAssemblyQuantityList(vCalculationID, miTemplateID.ToString, _
                                                                                "BUILDINGELEMENT", AssemblyExpansionOption.AssemblyNoSubAssemblies, 1)

                        If moChildCreatedQuantities.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            moChildQuantityList = CType(moChildCreatedQuantities.Payload, tcmAssemblyCompositeList)

                            For Each muChildInstance As tcmAssemblyInstance In moAssemblyInstance.AssemblyInstanceList
                                miChildTemplateID = muChildInstance.TemplateID

                                muChildAssemblyInstance = GetAssemblyInstanceFromList(moChildQuantityList, miChildTemplateID)

                                If Not IsNothing(muChildAssemblyInstance) AndAlso
                                    Not IsNothing(muChildInstance.Quantity) AndAlso Not IsNothing(muChildAssemblyInstance.Quantity) Then

                                    ' Same in-place addition for a child. A child without a stored
                                    ' counterpart, or without a Quantity on either side, keeps its
                                    ' own value.
                                    muChildInstance.Quantity.Value += muChildAssemblyInstance.Quantity.Value

                                End If

                            Next muChildInstance
                        End If

                    End If

                End If
            Next moAssemblyInstance


        Catch poException As Exception
            ' Any exception ends the loop and becomes the result's error, for example a
            ' non-numeric template ID reaching GetAssemblyInstanceFromList.
            moError = tcmService1.getError(poException)
            moResult.setErrorMessage(moError)
        Finally
            moError = Nothing
        End Try

        Return moResult
    End Function

    ''' <summary>
    ''' Builds the request-context header that every call carries. The session ID is always set,
    ''' even when empty. Project and calculation are left unset when blank or Nothing, because
    ''' Len(Trim(Nothing)) is 0. Callers pass one of the two to scope a request to a project or to a
    ''' calculation.
    ''' </summary>
    Private Function ReturnSoapHeader(vSessionID As String, _
                                      vProjectID As String, _
                                      vProjectCalculationID As String) As VelroLio.QuantityService.RequestContext
        Dim moSoapHeader As New VelroLio.QuantityService.RequestContext()

        moSoapHeader.SessionID = vSessionID

        If Len(Trim(vProjectID)) <> 0 Then moSoapHeader.Project = vProjectID
        If Len(Trim(vProjectCalculationID)) <> 0 Then moSoapHeader.ProjectCalculation = vProjectCalculationID

        Return moSoapHeader
    End Function

    ''' <summary>
    ''' Builds a new client per call and applies the current settings in a fixed order: endpoint and
    ''' header, optional Windows credentials, optional proxy, optional certificate handling, then
    ''' the timeout. Settings are read only at build time, so changing the URL, proxy, timeout or
    ''' certificate flag affects only clients built afterwards. Every caller either wraps the client
    ''' in Using or disposes it in Finally.
    ''' </summary>
    Private Function ReturnQuantityServiceReference(vServiceURL As String, _
                                                     vSessionID As String, _
                                                     vProjectID As String, _
                                                     vProjectCalculationID As String) As VelroLio.QuantityService.tcmXML
        Dim vUseSystemProxy As Boolean
        Dim vUseDefaultCredentials As Boolean
        Dim vProxyPort As Integer
        Dim vTimeout As Integer

        Dim voService As New VelroLio.QuantityService.tcmXML()
        voService.Url = vServiceURL
        ' The header is attached once, when the client is built. Methods that need a new session
        ' ID build a new client rather than updating this one.
        voService.RequestContextValue = ReturnSoapHeader(vSessionID, _
                                                         vProjectID, _
                                                         vProjectCalculationID)

        ' Set the Credentials for the Windows Authentication
        If Not IsNothing(proUserCredentials) AndAlso proUserCredentials.IsWindowsAuth = True Then
            ' The stored user is split into a name without domain plus a separate domain, the form
            ' the network credential expects.
            Dim moNetworkCredential As New System.Net.NetworkCredential(proUserCredentials.UserWithoutDomain, proUserCredentials.Password, proUserCredentials.Domain)
            Dim moCredentialCache As New System.Net.CredentialCache()

            ' The credential is registered for this exact service URL under the Basic scheme. The
            ' Uri constructor throws on an empty or malformed URL, so with Windows authentication
            ' on, the URL in use must be a valid absolute address, including for createSession.
            moCredentialCache.Add(New Uri(voService.Url), "Basic", moNetworkCredential)

            ' add a property to the webservice object
            voService.Credentials = moCredentialCache
            ' With PreAuthenticate set, later requests to this URI can send the Basic header
            ' without first waiting for a challenge.
            voService.PreAuthenticate = True

            ' Logs only a timestamped marker; no user name or password is written to the log.
            clsBWriteLog.WriteToLog(Now() & vbTab & "Credentials")
        End If

        ' Proxy handling applies only between setProxyConfiguration and deleteProxyConfiguration.
        ' Otherwise this class leaves the client's proxy as it was.
        If mbUseProxy = True Then


            ' A blank or non-numeric port leaves vProxyPort at 0 instead of raising an error.
            Integer.TryParse(msProxyPort, vProxyPort)

            ' The system proxy is not chosen by flag here; SetProxyToWSReference falls back to it
            ' by itself when the proxy address is blank.
            vUseSystemProxy = False
            ' With no proxy user name the proxy gets the process's default network credentials.
            ' Otherwise the stored proxy user and password are sent.
            If Len(Trim(msProxyUser)) = 0 Then
                vUseDefaultCredentials = True
            Else
                vUseDefaultCredentials = False
            End If

            tcmBaseService1.SetProxyToWSReference(voService, _
                                                  vUseSystemProxy, _
                                                  msProxyAddress, _
                                                  vProxyPort, _
                                                  vUseDefaultCredentials, _
                                                  msProxyUser, _
                                                  msProxyPassword)
        End If

        ' Certificate errors are ignored for this session's clients only. Their connections are
        ' kept apart, so that no other client reuses a connection whose certificate went unchecked.
        If mbIgnoreSSLCertErrors Then
            voService.ServerCertificateValidationCallback = AddressOf MyCertificatePolicy.ValidateCertificate
            voService.ConnectionGroupName = "IgnoreSSLCertErrors"
        End If

        ' Example: a stored value of 30000 becomes a 30000 millisecond timeout, while 0 or -5 both
        ' become -1.
        vTimeout = prReceiveTimeout
        If vTimeout <= 0 Then
            voService.Timeout = -1
        Else
            voService.Timeout = vTimeout
        End If

        Return voService
    End Function

    ''' <summary>
    ''' Per-location counterpart of SumAssemblyInstanceQuantities. For each incoming instance that
    ''' has a stored counterpart, every incoming location with a Quantity and a non-blank code is
    ''' matched by code against the counterpart's locations, and the stored value is added in place.
    ''' Example: incoming "L1" with 4 and stored "l1" with 6 give 10. There is no child-assembly
    ''' pass. Any exception becomes the error on an otherwise OK result.
    ''' </summary>
    Private Function SumAssemblyInstanceQuantitiesByLocation(ByRef voAssemblyInstanceList As tcmAssemblyInstanceList, _
                                                             voCurrentQuantities As tcmAssemblyCompositeList, _
                                                             vCalculationID As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moError As New tcmErrorMessage()
        Dim muCurAssemblyInstance As tcmAssemblyInstance
        Dim miAssemblyTemplateID As Integer
        Dim muMatchingLocation As tcmLocation
        Dim msLocationCode As String

        Try
            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)

            For Each moAssemblyInstance As tcmAssemblyInstance In voAssemblyInstanceList
                miAssemblyTemplateID = moAssemblyInstance.TemplateID

                muCurAssemblyInstance = GetAssemblyInstanceFromList(voCurrentQuantities, miAssemblyTemplateID)

                If Not IsNothing(muCurAssemblyInstance) Then
                    ' Both lists must exist and hold entries, because GetLocationFromInstance
                    ' iterates the counterpart's list without checking it for Nothing.
                    If Not IsNothing(moAssemblyInstance.LocationList) AndAlso _
                       Not IsNothing(muCurAssemblyInstance.LocationList) AndAlso _
                       moAssemblyInstance.LocationList.Count > 0 AndAlso _
                       muCurAssemblyInstance.LocationList.Count > 0 Then

                        ' Locations without a Quantity are skipped, so no Quantity object is
                        ' created for them here.
                        For Each muLocation As tcmLocation In moAssemblyInstance.LocationList
                            If Not IsNothing(muLocation.Quantity) Then
                                msLocationCode = muLocation.Code

                                ' A blank or spaces-only code is never matched, even if the stored
                                ' instance also has a blank-coded location.
                                If Len(Trim(msLocationCode)) > 0 Then
                                    muMatchingLocation = GetLocationFromInstance(muCurAssemblyInstance, msLocationCode)

                                    ' A stored location without a Quantity adds nothing, and the
                                    ' incoming value stays as sent.
                                    If Not IsNothing(muMatchingLocation) AndAlso _
                                       Not IsNothing(muMatchingLocation.Quantity) Then
                                        ' Add quantity to present quantity
                                        muLocation.Quantity.Value += muMatchingLocation.Quantity.Value
                                    End If
                                End If
                            End If
                        Next muLocation

                    End If
                End If
            Next
        Catch poException As Exception
            moError = tcmService1.getError(poException)
            moResult.setErrorMessage(moError)
        Finally
            moError = Nothing
        End Try

        Return moResult
    End Function

#Region " Friend Procedures and Functions "

    ''' <summary>
    ''' Stores the caller's object, so later changes to it are seen by the next client and the next
    ''' login. Passing Nothing clears the stored credentials. createSession then throws when it
    ''' reads IsWindowsAuth, and its general handler reports that as an error.
    ''' </summary>
    Friend Sub setUserCredentials(voUserCredentials As tcmUserCredentials)
        proUserCredentials = Nothing
        If Not voUserCredentials Is Nothing Then proUserCredentials = voUserCredentials
    End Sub

    ''' <summary>
    ''' Sets the endpoint for every client built through the three-argument
    ''' ReturnQuantityServiceReference, including createSession. msSessionID is not cleared, so
    ''' later calls send the existing session ID to the new URL until createSession runs again.
    ''' </summary>
    Friend Sub setServiceURL(Service As String)
        msServiceURL = Service
    End Sub

    ''' <summary>
    ''' Stores the values exactly as given and turns proxying on. A blank address still enables
    ''' proxying, and SetProxyToWSReference then falls back to the system proxy.
    ''' </summary>
    Friend Sub setProxyConfiguration(ProxyAddress As String, ProxyPort As String, ProxyUser As String, ProxyPassword As String)
        msProxyAddress = ProxyAddress
        msProxyPort = ProxyPort
        msProxyUser = ProxyUser
        msProxyPassword = ProxyPassword
        mbUseProxy = True
    End Sub

    ''' <summary>
    ''' Turns proxying off and blanks every stored value. Clients built afterwards get no proxy
    ''' assignment from this class.
    ''' </summary>
    Friend Sub deleteProxyConfiguration()
        mbUseProxy = False
        msProxyAddress = ""
        msProxyPort = ""
        msProxyUser = ""
        msProxyPassword = ""
    End Sub

    ''' <summary>
    ''' Overwrites all four stored timeouts in one step. ReceiveTimeout shares its field with
    ''' SetTimeout, so whichever call runs last decides the client Timeout.
    ''' </summary>
    Friend Sub SetHTTPTimeouts(ResolveTimeout As Integer, ConnectTimeout As Integer, SendTimeout As Integer, ReceiveTimeout As Integer)
        prResolveTimeout = ResolveTimeout
        prConnectTimeout = ConnectTimeout
        prSendTimeout = SendTimeout
        prReceiveTimeout = ReceiveTimeout
    End Sub

    ''' <summary>
    ''' Affects only clients built after this call, since the flag is read in
    ''' ReturnQuantityServiceReference.
    ''' </summary>
    Friend Sub SetIgnoreSSLCertErrors(IgnoreSSLCertErrors As Boolean)
        mbIgnoreSSLCertErrors = IgnoreSSLCertErrors
    End Sub

    Friend Sub SetTimeout(ReceiveTimeout As Integer)
        prReceiveTimeout = ReceiveTimeout
    End Sub

#End Region

#Region " Version Procedures "

    ''' <summary>
    ''' Compares major, then minor, then patch, and decides at the first part that differs. The
    ''' current version passes when it equals or is newer than the required one. Example: against
    ''' required 2.5.3, current 2.6.0 is True at the minor step, 2.5.2 is False at the patch step,
    ''' and 2.5.3 is True. Neither argument may be Nothing.
    ''' </summary>
    Friend Shared Function CheckVersions(voRequiredVersion As tcmServerVersion, voCurrentVersion As tcmServerVersion) As Boolean
        If voCurrentVersion.Major > voRequiredVersion.Major Then
            Return True
        ElseIf voCurrentVersion.Major < voRequiredVersion.Major Then
            Return False
        ElseIf voCurrentVersion.Minor > voRequiredVersion.Minor Then
            Return True
        ElseIf voCurrentVersion.Minor < voRequiredVersion.Minor Then
            Return False
        ElseIf voCurrentVersion.Patch >= voRequiredVersion.Patch Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds a two-sentence message giving both versions as major.minor.patch, for example
    ''' required 2.5.3 and connected 2.4.9. It uses its own fixed code, different from the code of
    ''' the no-session error.
    ''' </summary>
    Friend Function getError_InvalidServerVersion(voRequiredVersion As tcmServerVersion, _
                                                  voCurrentVersion As tcmServerVersion) As tcmErrorMessage
        Dim moError As New tcmErrorMessage()
        Dim msMessage As String

        msMessage = "Required Altalin Server version " & voRequiredVersion.Major & "." & voRequiredVersion.Minor & "." & voRequiredVersion.Patch & " or higher. "
        msMessage += "Currently connected to Altalin Server version " & voCurrentVersion.Major & "." & voCurrentVersion.Minor & "." & voCurrentVersion.Patch & "."

        moError.populate("0001", "tcmToolbox 1.0", msMessage, Nothing)
        Return moError
    End Function

    ''' <summary>
    ''' Asks the server at ServerURL for its version without a session, so it can run before
    ''' createSession and against a URL other than msServiceURL. A SOAP fault is reported as an
    ''' error at once. Any other exception is logged and the same call is tried once more on the
    ''' same client, and a failure there becomes the error. On success the payload is a
    ''' tcmServerVersion.
    ''' </summary>
    Friend Function getVersion(ServerURL As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moError As tcmErrorMessage = New tcmErrorMessage()
        Dim moVersionResponse As VelroLio.QuantityService.VersionResponse
        Dim moVersion As New tcmServerVersion()
        Dim WS As VelroLio.QuantityService.tcmXML = Nothing

        Try
            clsBWriteLog.WriteToLog(Now() & vbTab & "getVersion 1.")

            ' Blank session, project and calculation leave only an empty session ID in the header.
            WS = ReturnQuantityServiceReference(ServerURL,
                                                "",
                                                "",
                                                "")
            moVersionResponse = WS.getVersion()

            ' When loadFromType rejects the response, the result is an error with no message
            ' attached.
            If moVersion.loadFromType(moVersionResponse) Then
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                moResult.setPayload(moVersion)
            Else
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
            End If

        Catch poSoapException As System.Web.Services.Protocols.SoapException
            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
            moError = tcmService1.getSOAPError(poSoapException)
            moResult.setErrorMessage(moError)
        Catch poException As Exception
            clsBWriteLog.WriteToLog(Now() & vbTab & "getVersion 2.")
            ' Reuses WS. If building the client was what failed, WS is still Nothing, so this
            ' attempt throws at once and the inner handler records that exception instead of the
            ' first one.
            Try
                moVersionResponse = WS.getVersion()

                If moVersion.loadFromType(moVersionResponse) Then
                    moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                    moResult.setPayload(moVersion)
                Else
                    moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                End If
            Catch ex As Exception
                moError = tcmService1.getError(ex)
                moResult.setErrorMessage(moError)
            End Try

        Finally
            ' Dispose runs whether or not either attempt succeeded. The null check covers a client
            ' that was never built.
            If Not IsNothing(WS) Then WS.Dispose()
            WS = Nothing
            moVersionResponse = Nothing
            moVersion = Nothing
        End Try

        Return moResult
    End Function

#End Region

    ''' <summary>
    ''' Logs in with the stored credentials and makes the returned ID the current session.
    ''' msSessionID is emptied first, so after a failed login every session-bound method reports Not
    ''' Logged In instead of sending a stale ID. Session-bound methods also call this on an expiry
    ''' fault, which replaces msSessionID before their single retry. It needs setUserCredentials,
    ''' and a valid msServiceURL for the client.
    ''' </summary>
    Friend Function createSession() As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionID As New tcmSessionID()
        Dim moError As tcmErrorMessage = New tcmErrorMessage()
        Dim moCreateSessionResponse As VelroLio.QuantityService.CreateSessionResponse

        msSessionID = ""

        Try
            Using WS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference("", _
                                                                                           "", _
                                                                                           "")

                ' The Windows-authentication login sends no user or password as arguments. It
                ' relies on the HTTP credentials that ReturnQuantityServiceReference attached to
                ' the client.
                If proUserCredentials.IsWindowsAuth = True Then
                    moCreateSessionResponse = WS.createSessionWithCredentials()
                Else
                    ' The user ID and password travel as arguments of the SOAP call.
                    moCreateSessionResponse = WS.createSession(proUserCredentials.UserID, proUserCredentials.Password)
                End If

                moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)

                moSessionID.SetSessionID(moCreateSessionResponse.SessionID)
                moResult.setPayload(moSessionID)

                ' Assigned last, so msSessionID changes only after the response has been read and
                ' wrapped without an exception.
                msSessionID = moSessionID.SessionID
            End Using
        Catch poSoapException As System.Web.Services.Protocols.SoapException
            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
            moError = tcmService1.getSOAPError(poSoapException)
            moResult.setErrorMessage(moError)
        Catch poException As Exception
            moError = tcmService1.getError(poException)
            moResult.setErrorMessage(moError)
        Finally
            moCreateSessionResponse = Nothing
            moSessionID = Nothing

        End Try

        Return moResult
    End Function

    ''' <summary>
    ''' Shorthand used by every session-bound method. It builds the client against msServiceURL, so
    ''' the URL set through setServiceURL applies to every request except getVersion.
    ''' </summary>
    Friend Function ReturnQuantityServiceReference(vSessionID As String, _
                                                    vProjectID As String, _
                                                    vProjectCalculationID As String) As VelroLio.QuantityService.tcmXML
        Return ReturnQuantityServiceReference(msServiceURL, _
                                              vSessionID, _
                                              vProjectID, _
                                              vProjectCalculationID)
    End Function

    ''' <summary>
    ''' Logs the current session out on the server. The ID travels as a method argument, and the
    ''' header is built with an empty session. msSessionID is emptied only after the call returns;
    ''' on any failure it stays set, so later calls still use it. With no session the server is not
    ''' contacted. There is no expiry retry here.
    ''' </summary>
    Friend Function killSession() As tcmResult
        Dim moResult As New tcmResult()
        Dim moError As New tcmErrorMessage

        If msSessionID <> "" Then
            Try
                Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference("", "", "")

                    moWS.killSession(msSessionID)

                    moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                    msSessionID = ""

                End Using
            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        Return moResult
    End Function

    ''' <summary>
    ''' Deletes a named external-data entry under a parent within a calculation and returns the name
    ''' the server reports as payload. Two nested Try blocks are used here and in most methods
    ''' below. The inner block handles an expiry fault by calling createSession and repeating the
    ''' request once with the new ID, and records any other fault. The outer block catches whatever
    ''' the retry or the response handling throws.
    ''' </summary>
    Friend Function deleteExternalData(CalculationID As String, _
                                       ParentType As String, _
                                       ParentID As String, _
                                       Name As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseDeleteExternalData As VelroLio.QuantityService.deleteExternalDataResponse = Nothing
        Dim muName As New tcmExternalDataName()

        If msSessionID <> "" Then
            Try

                Try
                    ' Scoped by calculation only; the project slot of the header stays unset.
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseDeleteExternalData = moWS.deleteExternalData(ReturnParentTypeFromString(ParentType), ParentID, Name)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    ' Only an expiry fault leads to a new login. Other faults are converted and
                    ' stored on the result, and the request is not repeated.
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            ' The client is rebuilt rather than reused, because the header must
                            ' carry the msSessionID that createSession just set. If this second
                            ' attempt also faults, the exception leaves the inner block and
                            ' reaches the outer handlers, so there is at most one retry.
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseDeleteExternalData = moWS.deleteExternalData(ReturnParentTypeFromString(ParentType), ParentID, Name)
                            End Using
                        Else
                            ' The login's own error is passed on, so the caller sees why the new
                            ' session failed rather than the original expiry fault.
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try
                ' The response name is read only while the result is not marked as an error. If it
                ' were read while moResponseDeleteExternalData is Nothing, the exception would be
                ' caught by the general handler below.
                If moResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                    muName.SetName(moResponseDeleteExternalData.Name)

                    moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                    moResult.setPayload(muName)
                End If
            Catch poSoapException As System.Web.Services.Protocols.SoapException
                ' Reached by a SOAP fault from the retry, because faults from the first attempt
                ' are handled in the inner block.
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                ' Covers any other exception, such as a failure to build the client or to convert
                ' ParentType.
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseDeleteExternalData = Nothing
                muName = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Sends Data under Name for a parent within a calculation, with SourceName passed along, and
    ''' returns the name the server reports as a tcmExternalDataName payload. A response without a
    ''' name is treated as an error.
    ''' </summary>
    Friend Function setExternalData(CalculationID As String, _
                                    ParentType As String, _
                                    ParentID As String, _
                                    SourceName As String, _
                                    Name As String, _
                                    Data As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseSetExternalData As VelroLio.QuantityService.setExternalDataResponse = Nothing
        Dim muName As New tcmExternalDataName()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseSetExternalData = moWS.setExternalData(ReturnParentTypeFromString(ParentType), ParentID, SourceName, Name, Data)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseSetExternalData = moWS.setExternalData(ReturnParentTypeFromString(ParentType), ParentID, SourceName, Name, Data)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                ' Nothing here means neither attempt produced a response. The result then keeps
                ' whatever the inner handling set.
                If Not IsNothing(moResponseSetExternalData) Then
                    If Not IsNothing(moResponseSetExternalData.Name) Then
                        muName.SetName(moResponseSetExternalData.Name)

                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                        moResult.setPayload(muName)
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                    End If
                End If
            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseSetExternalData = Nothing
                muName = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Fetches one external-data entry and loads it into a tcmExternalData payload. Both a missing
    ''' entry in the response and a rejection by loadFromType give an error result. Unlike the list
    ''' methods, there is no Empty outcome.
    ''' </summary>
    Friend Function getExternalData(CalculationID As String, _
                                    ParentType As String, _
                                    ParentID As String, _
                                    Name As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseGetExternalData As VelroLio.QuantityService.getExternalDataResponse = Nothing
        Dim muExternalData As New tcmExternalData()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseGetExternalData = moWS.getExternalData(ReturnParentTypeFromString(ParentType), ParentID, Name)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseGetExternalData = moWS.getExternalData(ReturnParentTypeFromString(ParentType), ParentID, Name)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseGetExternalData) Then
                    ' AndAlso keeps loadFromType from running on Nothing.
                    If Not IsNothing(moResponseGetExternalData.ExternalData) AndAlso _
                       muExternalData.loadFromType(moResponseGetExternalData.ExternalData) Then
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                        moResult.setPayload(muExternalData)
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                    End If
                End If
            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseGetExternalData = Nothing
                muExternalData = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Lists external-data entries for a parent in a calculation. GetData is passed to the server
    ''' unchanged. A missing or zero-length array gives Empty rather than Error, so callers need to
    ''' handle Empty separately from OK.
    ''' </summary>
    Friend Function getExternalDataList(CalculationID As String, _
                                        ParentType As String, _
                                        ParentID As String, _
                                        GetData As Boolean) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseGetExternalDataList As VelroLio.QuantityService.getExternalDataListResponse = Nothing
        Dim muExternalDataList As New tcmExternalDataList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseGetExternalDataList = moWS.getExternalDataList(ReturnParentTypeFromString(ParentType), ParentID, GetData)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseGetExternalDataList = moWS.getExternalDataList(ReturnParentTypeFromString(ParentType), ParentID, GetData)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                ' When neither attempt produced a response, this block is skipped and the result
                ' keeps the state set by the inner handling.
                If Not IsNothing(moResponseGetExternalDataList) Then
                    If Not IsNothing(moResponseGetExternalDataList.ExternalDataList) AndAlso _
                       moResponseGetExternalDataList.ExternalDataList.Length > 0 Then
                        If muExternalDataList.loadFromType(moResponseGetExternalDataList.ExternalDataList) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muExternalDataList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseGetExternalDataList = Nothing
                muExternalDataList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Lists projects visible to the session. The header carries neither project nor calculation,
    ''' and the request always passes True and 1. The outcome is a tcmProjectList payload, Empty
    ''' when the server returns none, or an error when loading fails.
    ''' </summary>
    Friend Function getProjectList() As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseProjectList As VelroLio.QuantityService.ProjectListResponse = Nothing
        Dim moProjectList As New tcmProjectList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", "")
                        moResponseProjectList = moWS.getProjectList(True, 1)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", "")
                                moResponseProjectList = moWS.getProjectList(True, 1)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                ' A Projects array that is Nothing or zero-length gives Empty; only a failed load
                ' is an error.
                If Not IsNothing(moResponseProjectList) Then
                    If Not IsNothing(moResponseProjectList.Projects) AndAlso _
                       moResponseProjectList.Projects.Length > 0 Then
                        If moProjectList.loadFromType(moResponseProjectList.Projects) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(moProjectList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseProjectList = Nothing
                moProjectList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Variant of getProjectList in which the caller chooses whether details are returned, and by
    ''' default only active projects are asked for. The middle argument is fixed at 15 on both
    ''' attempts. OK, Empty and Error follow the same rules as getProjectList.
    ''' </summary>
    Friend Function getProjectList2(ByVal WithDetails As Boolean, _
                                    Optional ByVal ActiveProjectsOnly As Boolean = True) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseProjectList As VelroLio.QuantityService.ProjectList2Response = Nothing
        Dim moProjectList As New tcmProjectList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", "")
                        ' ActiveProjectsOnly is optional and defaults to True, so a caller has to
                        ' pass False explicitly to include inactive projects.
                        moResponseProjectList = moWS.getProjectList2(WithDetails, 15, ActiveProjectsOnly)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", "")
                                moResponseProjectList = moWS.getProjectList2(WithDetails, 15, ActiveProjectsOnly)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseProjectList) Then
                    If Not IsNothing(moResponseProjectList.Projects) AndAlso _
                       moResponseProjectList.Projects.Length > 0 Then
                        If moProjectList.loadFromType(moResponseProjectList.Projects) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(moProjectList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseProjectList = Nothing
                moProjectList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Shared driver for the newer methods. voWSCall performs the request and stores the response
    ''' in a variable captured from the caller, and voResultHandler then turns that variable into
    ''' the result. The rules match the hand-written methods: no call without a session, one retry
    ''' with a new login after an expiry fault, other faults recorded on the result. The handler
    ''' runs even after an error was recorded, so each handler checks the response or the result
    ''' type before setting OK.
    ''' </summary>
    Private Function ExecuteWSCall(voWSCall As Action(Of Boolean),
                                    voResultHandler As Action(Of tcmResult)) As tcmResult
        Dim moResult As New tcmResult()
        Dim moError As New tcmErrorMessage()

        If Me.msSessionID <> "" Then
            Try
                Try
                    voWSCall.Invoke(True)

                Catch ex As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(ex) Then
                        Dim moSessionResult As New tcmResult()

                        moSessionResult = Me.createSession()
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            ' The lambda reads msSessionID when it runs, so this second invocation
                            ' sends the ID just set by createSession. A fault here escapes to the
                            ' outer handlers.
                            voWSCall.Invoke(True)
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If

                    Else
                        moError = tcmService1.getSOAPError(ex)
                        moResult.setErrorMessage(moError)
                    End If
                End Try

                ' Runs inside the outer Try, so an exception from loadFromType or other handler
                ' code becomes an error result instead of reaching the caller.
                voResultHandler.Invoke(moResult)

            Catch ex As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)

                moError = tcmService1.getSOAPError(ex)
                moResult.setErrorMessage(moError)
            Catch ex As Exception
                moError = tcmService1.getError(ex)
                moResult.setErrorMessage(moError)
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult
    End Function

    ''' <summary>
    ''' moProjectResponse and moProjectList are captured locals: the request lambda writes the
    ''' response, and the handler reads it and loads a tcmProjectList2. When no response arrived,
    ''' the handler leaves the result as ExecuteWSCall set it.
    ''' </summary>
    Friend Function getProjectList3(WithDetails As Boolean, ActiveProjectsOnly As Boolean, Status As String) As tcmResult
        Dim moProjectResponse As VelroLio.QuantityService.ProjectList3Response = Nothing
        Dim moProjectList As New tcmProjectList2()

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", "")
                                     ' The status filter is converted inside the lambda, so a
                                     ' conversion failure is caught by ExecuteWSCall, and the
                                     ' conversion runs again on a retry.
                                     moProjectResponse = moWS.getProjectList3(WithDetails, ActiveProjectsOnly, ReturnStatusFilterFromString(Status))
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If Not IsNothing(moProjectResponse) Then
                                     If Not IsNothing(moProjectResponse.Projects) AndAlso moProjectResponse.Projects.Length > 0 Then
                                         If moProjectList.loadFromType(moProjectResponse.Projects) Then
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                             voResult.setPayload(moProjectList)
                                         Else
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                         End If
                                     Else
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                                     End If
                                 End If
                             End Sub)
    End Function

    ''' <summary>
    ''' Project-scoped request: ProjectID goes into the header and no calculation is set. The
    ''' project's unit definitions come back as a tcmUnitDefinitionList, or Empty when the server
    ''' returns none.
    ''' </summary>
    Friend Function getProjectUnits(ProjectID As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseDefUnitList As VelroLio.QuantityService.ProjectUnitsResponse = Nothing
        Dim muDefUnitList As New tcmUnitDefinitionList()

        If msSessionID <> "" Then
            Try

                Try
                    ' The service call takes no arguments, so the header is the only way ProjectID
                    ' reaches the server.
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                        moResponseDefUnitList = moWS.getProjectUnits()
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                moResponseDefUnitList = moWS.getProjectUnits()
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseDefUnitList) Then
                    If Not IsNothing(moResponseDefUnitList.UnitDefinitions) AndAlso
                       moResponseDefUnitList.UnitDefinitions.Length > 0 Then
                        If muDefUnitList.loadFromType(moResponseDefUnitList.UnitDefinitions) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muDefUnitList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseDefUnitList = Nothing
                muDefUnitList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Lists the calculations of the project named in the header, with ElementFilter passed
    ''' through. The result is a tcmCalculationList, or Empty when the project has none.
    ''' </summary>
    Friend Function getProjectCalculationList(ProjectID As String, ElementFilter As Integer) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseCalculationList As VelroLio.QuantityService.ProjectCalculationListResponse = Nothing
        Dim muCalculationList As New tcmCalculationList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                        moResponseCalculationList = moWS.getProjectCalculationList(ElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                moResponseCalculationList = moWS.getProjectCalculationList(ElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseCalculationList) Then
                    If Not IsNothing(moResponseCalculationList.Calculations) AndAlso
                        moResponseCalculationList.Calculations.Length > 0 Then
                        If muCalculationList.loadFromType(moResponseCalculationList.Calculations) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muCalculationList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseCalculationList = Nothing
                muCalculationList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Reads stored quantities for the child assemblies of one parent template within a
    ''' calculation, as a tcmAssemblyCompositeList. The parent type text goes through
    ''' ReturnParentAssemblyTypeFromString, and both filters are passed through.
    ''' SumAssemblyInstanceQuantities calls this and treats anything other than OK as nothing to
    ''' add.
    ''' </summary>
    Friend Function getChildAssemblyQuantityList(CalculationID As String, _
                                                 ParentAssemblyTemplateID As String, _
                                                 ParentAssemblyTemplateType As String, _
                                                 TemplateElementFilter As Integer, _
                                                 InstanceElementFilter As Integer) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseAssemblyQuantityList As VelroLio.QuantityService.ChildAssemblyQuantityListResponse = Nothing
        Dim muAssemblyCompositeList As New tcmAssemblyCompositeList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        ' The service takes the type first and then the template ID, the reverse
                        ' of this method's parameter order.
                        moResponseAssemblyQuantityList = moWS.getChildAssemblyQuantityList(ReturnParentAssemblyTypeFromString(ParentAssemblyTemplateType), ParentAssemblyTemplateID, TemplateElementFilter, InstanceElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseAssemblyQuantityList = moWS.getChildAssemblyQuantityList(ReturnParentAssemblyTypeFromString(ParentAssemblyTemplateType), ParentAssemblyTemplateID, TemplateElementFilter, InstanceElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseAssemblyQuantityList) Then
                    ' Empty covers both a missing array and a zero-length one.
                    If Not IsNothing(moResponseAssemblyQuantityList.AssemblyComposites) AndAlso _
                       moResponseAssemblyQuantityList.AssemblyComposites.Length > 0 Then

                        ' When loadFromType returns False, the result is an error with no message
                        ' attached.
                        If muAssemblyCompositeList.loadFromType(moResponseAssemblyQuantityList.AssemblyComposites) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muAssemblyCompositeList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If

                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseAssemblyQuantityList = Nothing
                muAssemblyCompositeList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Reads the stored quantities of every assembly of one type in a calculation.
    ''' addAssemblyQuantityList and addAssemblyQuantityListByLocation call it before writing. Both
    ''' treat Empty as a calculation with no quantities yet, not as a failure.
    ''' </summary>
    Friend Function getAssemblyQuantityList(CalculationID As String, _
                                            AssemblyType As String, _
                                            TemplateElementFilter As Integer, _
                                            InstanceElementFilter As Integer) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseAssemblyQuantityList As VelroLio.QuantityService.AssemblyQuantityListResponse = Nothing
        Dim muAssemblyCompositeList As New tcmAssemblyCompositeList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        ' AssemblyType goes through ReturnAssemblyTypeFromString, the same
                        ' converter the set methods use. The read in the add methods and their
                        ' later write therefore target the same type.
                        moResponseAssemblyQuantityList = moWS.getAssemblyQuantityList(ReturnAssemblyTypeFromString(AssemblyType), TemplateElementFilter, InstanceElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseAssemblyQuantityList = moWS.getAssemblyQuantityList(ReturnAssemblyTypeFromString(AssemblyType), TemplateElementFilter, InstanceElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseAssemblyQuantityList) Then
                    If Not IsNothing(moResponseAssemblyQuantityList.AssemblyComposites) AndAlso _
                       moResponseAssemblyQuantityList.AssemblyComposites.Length > 0 Then

                        If muAssemblyCompositeList.loadFromType(moResponseAssemblyQuantityList.AssemblyComposites) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muAssemblyCompositeList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If

                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseAssemblyQuantityList = Nothing
                muAssemblyCompositeList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Lists the assembly templates of one type within the calculation. The type goes through
    ''' ReturnAssemblyQuantityTemplateTypeFromString, a different converter from the one the
    ''' quantity methods use, so the same text may not be accepted by both.
    ''' </summary>
    Friend Function getAssemblyQuantityTemplateList(CalculationID As String, _
                                                    AssemblyType As String, _
                                                    ElementFilter As Integer) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseAssemblyQuantityTemplateList As VelroLio.QuantityService.AssemblyQuantityTemplateListResponse = Nothing
        Dim muAssemblyTemplateList As New tcmAssemblyTemplateList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseAssemblyQuantityTemplateList = moWS.getAssemblyQuantityTemplateList(ReturnAssemblyQuantityTemplateTypeFromString(AssemblyType), ElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseAssemblyQuantityTemplateList = moWS.getAssemblyQuantityTemplateList(ReturnAssemblyQuantityTemplateTypeFromString(AssemblyType), ElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseAssemblyQuantityTemplateList) Then
                    If Not IsNothing(moResponseAssemblyQuantityTemplateList.AssemblyTemplates) AndAlso _
                       moResponseAssemblyQuantityTemplateList.AssemblyTemplates.Length > 0 Then

                        If muAssemblyTemplateList.loadFromType(moResponseAssemblyQuantityTemplateList.AssemblyTemplates) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muAssemblyTemplateList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If

                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseAssemblyQuantityTemplateList = Nothing
                muAssemblyTemplateList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult
    End Function

    ''' <summary>
    ''' Lists all item templates of the calculation as a tcmItemTemplateList, with ElementFilter
    ''' passed through; Empty when there are none.
    ''' </summary>
    Friend Function getItemQuantityTemplateList(CalculationID As String, _
                                                ElementFilter As Integer) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseItemQuantityTemplateList As VelroLio.QuantityService.ItemQuantityTemplateListResponse = Nothing
        Dim muItemQuantityTemplateList As New tcmItemTemplateList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseItemQuantityTemplateList = moWS.getItemQuantityTemplateList(ElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseItemQuantityTemplateList = moWS.getItemQuantityTemplateList(ElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseItemQuantityTemplateList) Then
                    If Not IsNothing(moResponseItemQuantityTemplateList.ItemTemplates) AndAlso _
                       moResponseItemQuantityTemplateList.ItemTemplates.Length > 0 Then

                        If muItemQuantityTemplateList.loadFromType(moResponseItemQuantityTemplateList.ItemTemplates) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muItemQuantityTemplateList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If

                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseItemQuantityTemplateList = Nothing
                muItemQuantityTemplateList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult
    End Function

    ''' <summary>
    ''' Lists the item templates below one parent assembly template. Parameters come type first and
    ''' then ID, unlike getChildAssemblyQuantityList. The type goes through
    ''' ReturnParentAssemblyTemplateTypeFromString rather than the converter used by
    ''' getChildAssemblyQuantityTemplateList.
    ''' </summary>
    Friend Function getChildItemQuantityTemplateList(CalculationID As String, _
                                                     ParentAssemblyTemplateType As String, _
                                                     ParentAssemblyTemplateID As String, _
                                                     ElementFilter As Integer) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseItemQuantityTemplateList As VelroLio.QuantityService.ChildItemQuantityTemplateListResponse = Nothing
        Dim muItemQuantityTemplateList As New tcmItemTemplateList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseItemQuantityTemplateList = moWS.getChildItemQuantityTemplateList(ReturnParentAssemblyTemplateTypeFromString(ParentAssemblyTemplateType), ParentAssemblyTemplateID, ElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseItemQuantityTemplateList = moWS.getChildItemQuantityTemplateList(ReturnParentAssemblyTemplateTypeFromString(ParentAssemblyTemplateType), ParentAssemblyTemplateID, ElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseItemQuantityTemplateList) Then
                    If Not IsNothing(moResponseItemQuantityTemplateList.ItemTemplates) AndAlso _
                       moResponseItemQuantityTemplateList.ItemTemplates.Length > 0 Then

                        If muItemQuantityTemplateList.loadFromType(moResponseItemQuantityTemplateList.ItemTemplates) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muItemQuantityTemplateList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If

                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseItemQuantityTemplateList = Nothing
                muItemQuantityTemplateList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult
    End Function

    ''' <summary>
    ''' Lists the assembly templates below one parent assembly template as a
    ''' tcmAssemblyTemplateList. The parent type goes through ReturnParentAssemblyTypeFromString,
    ''' the converter getChildAssemblyQuantityList also uses.
    ''' </summary>
    Friend Function getChildAssemblyQuantityTemplateList(CalculationID As String, _
                                                         ParentAssemblyTemplateType As String, _
                                                         ParentAssemblyTemplateID As String, _
                                                         ElementFilter As Integer) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseAssemblyTemplateList As VelroLio.QuantityService.ChildAssemblyQuantityTemplateListResponse = Nothing
        Dim muAssemblyTemplateList As New tcmAssemblyTemplateList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseAssemblyTemplateList = moWS.getChildAssemblyQuantityTemplateList(ReturnParentAssemblyTypeFromString(ParentAssemblyTemplateType), ParentAssemblyTemplateID, ElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseAssemblyTemplateList = moWS.getChildAssemblyQuantityTemplateList(ReturnParentAssemblyTypeFromString(ParentAssemblyTemplateType), ParentAssemblyTemplateID, ElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseAssemblyTemplateList) Then
                    If Not IsNothing(moResponseAssemblyTemplateList.AssemblyTemplates) AndAlso _
                       moResponseAssemblyTemplateList.AssemblyTemplates.Length > 0 Then

                        If muAssemblyTemplateList.loadFromType(moResponseAssemblyTemplateList.AssemblyTemplates) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muAssemblyTemplateList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If

                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseAssemblyTemplateList = Nothing
                muAssemblyTemplateList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult
    End Function

    ''' <summary>
    ''' Sends the instance list, converted with loadToType, as the quantities of one assembly type
    ''' under SourceName. The payload is the list of instances the server rejected. OK with a
    ''' payload means some were rejected; Empty means the server returned no rejections. Neither
    ''' case changes the caller's list.
    ''' </summary>
    Friend Function setAssemblyQuantityList(CalculationID As String, _
                                            SourceName As String, _
                                            AssemblyType As String, _
                                            AssemblyInstanceList As tcmAssemblyInstanceList) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseSetAssemblyQuantityList As VelroLio.QuantityService.SetAssemblyQuantityListResponse = Nothing
        Dim muRejectedAssemblyInstanceList As New tcmAssemblyInstanceList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        ' loadToType converts the caller's list on each attempt, so after
                        ' addAssemblyQuantityList the summed values are what gets sent.
                        moResponseSetAssemblyQuantityList = moWS.setAssemblyQuantityList(SourceName, ReturnAssemblyTypeFromString(AssemblyType), AssemblyInstanceList.loadToType())
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseSetAssemblyQuantityList = moWS.setAssemblyQuantityList(SourceName, ReturnAssemblyTypeFromString(AssemblyType), AssemblyInstanceList.loadToType())
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseSetAssemblyQuantityList) Then
                    ' Here Empty is the outcome of a write with no rejections, not a missing
                    ' response.
                    If Not IsNothing(moResponseSetAssemblyQuantityList.RejectedAssemblyInstanceList) AndAlso _
                       moResponseSetAssemblyQuantityList.RejectedAssemblyInstanceList.Length > 0 Then
                        If muRejectedAssemblyInstanceList.loadFromType(moResponseSetAssemblyQuantityList.RejectedAssemblyInstanceList) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muRejectedAssemblyInstanceList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseSetAssemblyQuantityList = Nothing
                muRejectedAssemblyInstanceList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Adds quantities to those already stored instead of replacing them. It reads the stored
    ''' quantities of the assembly type, sums them into AssemblyInstanceList in place, then writes
    ''' the summed list through setAssemblyQuantityList. Example: the server holds 3 for template 12
    ''' and the caller sends 5, so 8 is written. The caller's list keeps the summed values
    ''' afterwards, so calling this twice with the same list adds twice.
    ''' </summary>
    Friend Function addAssemblyQuantityList(CalculationID As String, _
                                            SourceName As String, _
                                            AssemblyType As String, _
                                            AssemblyInstanceList As tcmAssemblyInstanceList) As tcmResult
        Dim moCurrentQuantityResult As New tcmResult()
        Dim moResult As New tcmResult()
        Dim moCurAssemblyCompositeList As tcmAssemblyCompositeList
        Dim moError As New tcmErrorMessage()
        Dim moSumResult As New tcmResult()

        Try
            moCurrentQuantityResult = getAssemblyQuantityList(CalculationID, _
                                                            AssemblyType, _
                                                            AssemblyExpansionOption.AssemblyNoSubAssemblies, _
                                                            1)

            ' An error from the read is returned as it is, with its own message, and nothing is
            ' written. Exit Try skips the rest, but Finally still runs.
            If moCurrentQuantityResult.ResultType = tcmResult.tcmResultType.tcmResultError Then
                moResult = moCurrentQuantityResult
                Exit Try
            ElseIf moCurrentQuantityResult.ResultType = tcmResult.tcmResultType.tcmResultEmpty Then
                ' Empty means the calculation holds no quantities of this type yet, so the
                ' caller's values are written unchanged.
                moSumResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
            Else
                ' The cast relies on getAssemblyQuantityList always attaching a
                ' tcmAssemblyCompositeList when it reports OK.
                moCurAssemblyCompositeList = CType(moCurrentQuantityResult.Payload, tcmAssemblyCompositeList)

                moSumResult = SumAssemblyInstanceQuantities(AssemblyInstanceList, _
                                                            moCurAssemblyCompositeList, _
                                                            CalculationID)
            End If

            ' The sum is non-OK only after an exception inside it. That error is returned, and no
            ' write happens.
            If moSumResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                moResult = setAssemblyQuantityList(CalculationID, _
                                                   SourceName, _
                                                   AssemblyType, _
                                                   AssemblyInstanceList)
            Else
                moResult = moSumResult
            End If

        Catch poSoapException As System.Web.Services.Protocols.SoapException
            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
            moError = tcmService1.getSOAPError(poSoapException)
            moResult.setErrorMessage(moError)
        Catch poException As Exception
            moError = tcmService1.getError(poException)
            moResult.setErrorMessage(moError)
        Finally
            moError = Nothing
            moCurrentQuantityResult = Nothing
        End Try

        Return moResult

    End Function

    ''' <summary>
    ''' Location-level counterpart of addAssemblyQuantityList. It reads with instance filter 2
    ''' instead of 1, sums per location code with SumAssemblyInstanceQuantitiesByLocation, and
    ''' writes with setAssemblyQuantityListByLocation. As there, a read error is returned without
    ''' writing, and an empty read writes the caller's values unchanged.
    ''' </summary>
    Friend Function addAssemblyQuantityListByLocation(CalculationID As String, _
                                                      SourceName As String, _
                                                      AssemblyType As String, _
                                                      AssemblyInstanceList As tcmAssemblyInstanceList) As tcmResult
        Dim moCurrentQuantityResult As New tcmResult()
        Dim moResult As New tcmResult()
        Dim moCurAssemblyCompositeList As tcmAssemblyCompositeList = New tcmAssemblyCompositeList()
        Dim moError As New tcmErrorMessage()
        Dim moSumResult As New tcmResult()

        Try
            moCurrentQuantityResult = getAssemblyQuantityList(CalculationID, AssemblyType, AssemblyExpansionOption.AssemblyNoSubAssemblies, 2)

            If moCurrentQuantityResult.ResultType = tcmResult.tcmResultType.tcmResultError Then
                moResult = moCurrentQuantityResult
                Exit Try
            ElseIf moCurrentQuantityResult.ResultType = tcmResult.tcmResultType.tcmResultEmpty Then
                moSumResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
            Else
                moCurAssemblyCompositeList = CType(moCurrentQuantityResult.Payload, tcmAssemblyCompositeList)

                moSumResult = SumAssemblyInstanceQuantitiesByLocation(AssemblyInstanceList, _
                                                                      moCurAssemblyCompositeList, _
                                                                      CalculationID)
            End If

            If moSumResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                ' ClearQuantities is always False on this path.
                moResult = setAssemblyQuantityListByLocation(CalculationID, _
                                                             SourceName, _
                                                             AssemblyType, _
                                                             False, _
                                                             AssemblyInstanceList)
            Else
                moResult = moSumResult
            End If

        Catch poException As Exception
            moError = tcmService1.getError(poException)
            moResult.setErrorMessage(moError)
        Finally
            moCurrentQuantityResult = Nothing
            moError = Nothing
        End Try

        Return moResult
    End Function

    ''' <summary>
    ''' Writes location-level quantities for an assembly type. ClearQuantities is passed to the
    ''' server unchanged. As with setAssemblyQuantityList, the payload is the rejected instances,
    ''' and Empty means the server rejected none.
    ''' </summary>
    Friend Function setAssemblyQuantityListByLocation(CalculationID As String, _
                                                      SourceName As String, _
                                                      AssemblyType As String, _
                                                      ClearQuantities As Boolean, _
                                                      AssemblyInstanceList As tcmAssemblyInstanceList) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseSetAssemblyQuantityListByLocation As VelroLio.QuantityService.SetAssemblyQuantityListByLocationResponse = Nothing
        Dim muRejectedAssemblyInstanceList As New tcmAssemblyInstanceList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseSetAssemblyQuantityListByLocation = moWS.setAssemblyQuantityListByLocation(SourceName, ReturnAssemblyTypeFromString(AssemblyType), ClearQuantities, AssemblyInstanceList.loadToType())
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseSetAssemblyQuantityListByLocation = moWS.setAssemblyQuantityListByLocation(SourceName, ReturnAssemblyTypeFromString(AssemblyType), ClearQuantities, AssemblyInstanceList.loadToType())
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseSetAssemblyQuantityListByLocation) Then
                    If Not IsNothing(moResponseSetAssemblyQuantityListByLocation.RejectedAssemblyInstanceList) AndAlso _
                       moResponseSetAssemblyQuantityListByLocation.RejectedAssemblyInstanceList.Length > 0 Then
                        If muRejectedAssemblyInstanceList.loadFromType(moResponseSetAssemblyQuantityListByLocation.RejectedAssemblyInstanceList) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muRejectedAssemblyInstanceList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseSetAssemblyQuantityListByLocation = Nothing
                muRejectedAssemblyInstanceList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Adds child assembly templates under one parent template in a calculation. The result carries
    ''' the templates the server sends back, or Empty when it sends none. The child list is
    ''' converted with loadToType on each attempt.
    ''' </summary>
    Friend Function addChildAssemblyTemplateList(CalculationID As String, _
                                                 ParentAssemblyType As String, _
                                                 ParentAssemblyTemplateID As String, _
                                                 ChildAssemblyTemplateList As tcmAssemblyTemplateList) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseAddChildAssemblyTemplateList As VelroLio.QuantityService.AddChildAssemblyTemplateListResponse = Nothing
        Dim muResultAssemblyTemplateList As New tcmAssemblyTemplateList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseAddChildAssemblyTemplateList = moWS.addChildAssemblyTemplateList(ReturnParentAssemblyTypeFromString(ParentAssemblyType), ParentAssemblyTemplateID, ChildAssemblyTemplateList.loadToType())
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseAddChildAssemblyTemplateList = moWS.addChildAssemblyTemplateList(ReturnParentAssemblyTypeFromString(ParentAssemblyType), ParentAssemblyTemplateID, ChildAssemblyTemplateList.loadToType())
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseAddChildAssemblyTemplateList) Then
                    If Not IsNothing(moResponseAddChildAssemblyTemplateList.AssemblyTemplates) AndAlso _
                       moResponseAddChildAssemblyTemplateList.AssemblyTemplates.Length > 0 Then
                        If muResultAssemblyTemplateList.loadFromType(moResponseAddChildAssemblyTemplateList.AssemblyTemplates) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muResultAssemblyTemplateList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseAddChildAssemblyTemplateList = Nothing
                muResultAssemblyTemplateList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Same request shape and result handling as addChildAssemblyTemplateList, but it calls the
    ''' server's set operation for the children of the parent template.
    ''' </summary>
    Friend Function setChildAssemblyTemplateList(CalculationID As String, _
                                                 ParentAssemblyType As String, _
                                                 ParentAssemblyTemplateID As String, _
                                                 ChildAssemblyTemplateList As tcmAssemblyTemplateList) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseSetChildAssemblyTemplateList As VelroLio.QuantityService.SetChildAssemblyTemplateListResponse = Nothing
        Dim muResultAssemblyTemplateList As New tcmAssemblyTemplateList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseSetChildAssemblyTemplateList = moWS.setChildAssemblyTemplateList(ReturnParentAssemblyTypeFromString(ParentAssemblyType), ParentAssemblyTemplateID, ChildAssemblyTemplateList.loadToType())
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseSetChildAssemblyTemplateList = moWS.setChildAssemblyTemplateList(ReturnParentAssemblyTypeFromString(ParentAssemblyType), ParentAssemblyTemplateID, ChildAssemblyTemplateList.loadToType())
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseSetChildAssemblyTemplateList) Then
                    If Not IsNothing(moResponseSetChildAssemblyTemplateList.AssemblyTemplates) AndAlso _
                       moResponseSetChildAssemblyTemplateList.AssemblyTemplates.Length > 0 Then
                        If muResultAssemblyTemplateList.loadFromType(moResponseSetChildAssemblyTemplateList.AssemblyTemplates) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muResultAssemblyTemplateList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseSetChildAssemblyTemplateList = Nothing
                muResultAssemblyTemplateList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' vSaveTags chooses addAssemblyTemplateList2 instead of addAssemblyTemplateList, on both the
    ''' first attempt and the retry. Both return the same response type, so the result handling
    ''' below is shared.
    ''' </summary>
    Friend Function addAssemblyTemplateList(CalculationID As String, _
                                            AssemblyType As String, _
                                            AssemblyTemplateList As tcmAssemblyTemplateList,
                                            vSaveTags As Boolean) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseAddAssemblyTemplateList As VelroLio.QuantityService.AddAssemblyTemplateListResponse = Nothing
        Dim muResultAssemblyTemplateList As New tcmAssemblyTemplateList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        If vSaveTags Then

                            moResponseAddAssemblyTemplateList = moWS.addAssemblyTemplateList2(ReturnAssemblyTypeFromString(AssemblyType), AssemblyTemplateList.loadToType())
                        Else
                            moResponseAddAssemblyTemplateList = moWS.addAssemblyTemplateList(ReturnAssemblyTypeFromString(AssemblyType), AssemblyTemplateList.loadToType())
                        End If
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                If vSaveTags Then

                                    moResponseAddAssemblyTemplateList = moWS.addAssemblyTemplateList2(ReturnAssemblyTypeFromString(AssemblyType), AssemblyTemplateList.loadToType())
                                Else
                                    moResponseAddAssemblyTemplateList = moWS.addAssemblyTemplateList(ReturnAssemblyTypeFromString(AssemblyType), AssemblyTemplateList.loadToType())
                                End If
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseAddAssemblyTemplateList) Then
                    If Not IsNothing(moResponseAddAssemblyTemplateList.AssemblyTemplates) AndAlso _
                       moResponseAddAssemblyTemplateList.AssemblyTemplates.Length > 0 Then
                        If muResultAssemblyTemplateList.loadFromType(moResponseAddAssemblyTemplateList.AssemblyTemplates) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muResultAssemblyTemplateList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseAddAssemblyTemplateList = Nothing
                muResultAssemblyTemplateList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' The service returns nothing to read, so the handler sets OK whenever ExecuteWSCall recorded
    ''' no error.
    ''' </summary>
    Friend Function deleteAssemblyTemplates(CalculationID As String,
                                            AssemblyType As String) As tcmResult
        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                     moWS.deleteAssemblyTemplates(ReturnAssemblyTypeFromString(AssemblyType))
                                 End Using
                             End Sub, Sub(voResult)
                                          If voResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                                              voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                          End If

                                      End Sub)

    End Function

    ''' <summary>
    ''' Sends a template list for one assembly type through the server's set operation. The
    ''' templates it reports back become a tcmAssemblyTemplateList payload, or Empty when it reports
    ''' none.
    ''' </summary>
    Friend Function setAssemblyTemplateList(CalculationID As String, _
                                            AssemblyType As String, _
                                            AssemblyTemplateList As tcmAssemblyTemplateList) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseSetAssemblyTemplateList As VelroLio.QuantityService.SetAssemblyTemplateListResponse = Nothing
        Dim muResultAssemblyTemplateList As New tcmAssemblyTemplateList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseSetAssemblyTemplateList = moWS.setAssemblyTemplateList(ReturnAssemblyTypeFromString(AssemblyType), AssemblyTemplateList.loadToType())
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseSetAssemblyTemplateList = moWS.setAssemblyTemplateList(ReturnAssemblyTypeFromString(AssemblyType), AssemblyTemplateList.loadToType())
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseSetAssemblyTemplateList) Then
                    If Not IsNothing(moResponseSetAssemblyTemplateList.AssemblyTemplates) AndAlso _
                       moResponseSetAssemblyTemplateList.AssemblyTemplates.Length > 0 Then
                        If muResultAssemblyTemplateList.loadFromType(moResponseSetAssemblyTemplateList.AssemblyTemplates) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muResultAssemblyTemplateList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseSetAssemblyTemplateList = Nothing
                muResultAssemblyTemplateList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Asks the server to clear the quantities recorded under SourceName in the calculation. There
    ''' is no response to inspect, so after the inner handling the result is set to OK unless it is
    ''' already marked as an error.
    ''' </summary>
    Friend Function clearExistingQuantities(CalculationID As String, _
                                            SourceName As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage()

        If msSessionID <> "" Then
            Try
                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moWS.clearExistingQuantities(SourceName)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moWS.clearExistingQuantities(SourceName)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moError = tcmService1.getSOAPError(muSoapEx)
                        moResult.setErrorMessage(moError)
                    End If
                End Try

                If moResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                    moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Deletes quantities in the calculation, filtered by source name with an operator, a location
    ''' code and an optional time window. StartTime and EndTime are converted from XML date strings
    ''' to nullable dates once, before the first attempt, and the retry reuses those values. An
    ''' exception from the conversion goes to the general handler.
    ''' </summary>
    Friend Function deleteQuantities(CalculationID As String,
                                     SourceName As String,
                                     SourceNameOperator As String,
                                     LocationCode As String,
                                     StartTime As String,
                                     EndTime As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage()

        If msSessionID <> "" Then
            Try
                Dim mnStartTime As Nullable(Of Date)
                Dim mnEndTime As Nullable(Of Date)

                mnStartTime = ConvertXMLStringToNullableDate(StartTime)
                mnEndTime = ConvertXMLStringToNullableDate(EndTime)

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        ' The operator text is converted again on each attempt; LocationCode is
                        ' passed as given.
                        moWS.deleteQuantities(SourceName,
                                              ReturnSourceNameOperatorFromString(SourceNameOperator),
                                              LocationCode,
                                              mnStartTime,
                                              mnEndTime)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moWS.deleteQuantities(SourceName,
                                                      ReturnSourceNameOperatorFromString(SourceNameOperator),
                                                      LocationCode,
                                                      mnStartTime,
                                                      mnEndTime)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moError = tcmService1.getSOAPError(muSoapEx)
                        moResult.setErrorMessage(moError)
                    End If
                End Try

                If moResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                    moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Fetches one assembly instance by template ID and type within the calculation. The optional
    ''' parent arguments have defaults: a blank parent type becomes BUILDINGELEMENT, and a blank
    ''' parent ID is sent as Nothing. Both are resolved inside the inner Try and reused by the
    ''' retry. Unlike the list methods, a missing instance or a failed load is an error, never
    ''' Empty.
    ''' </summary>
    Friend Function getAssemblyInstance(CalculationID As String, _
                                        AssemblyTemplateID As String, _
                                        AssemblyType As String, _
                                        ElementFilter As Integer, _
                                        Optional ParentAssemblyTemplateID As String = "", _
                                        Optional ParentAssemblyType As String = "") As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseAssemblyInstance As VelroLio.QuantityService.AssemblyResponse = Nothing
        Dim muAssemblyInstance As New tcmAssemblyInstance
        Dim moParentAssemblyTemplateID As String = Nothing
        Dim moParentAssemblyType As QuantityService.ParentAssemblyTypeEnum


        If msSessionID <> "" Then
            Try

                Try
                    ' Nothing, empty and spaces-only text all count as blank here, because
                    ' Len(Trim(...)) is 0 for each.
                    If Len(Trim(ParentAssemblyType)) = 0 Then
                        moParentAssemblyType = QuantityService.ParentAssemblyTypeEnum.BUILDINGELEMENT
                    Else
                        moParentAssemblyType = ReturnParentAssemblyTypeFromString(ParentAssemblyType)
                    End If

                    If Len(Trim(ParentAssemblyTemplateID)) = 0 Then
                        moParentAssemblyTemplateID = Nothing
                    Else
                        moParentAssemblyTemplateID = ParentAssemblyTemplateID
                    End If

                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        ' The parent type is always sent, even when no parent ID is given.
                        moResponseAssemblyInstance = moWS.getAssemblyInstance(AssemblyTemplateID,
                                                                              ReturnAssemblyTemplateTypeFromString(AssemblyType),
                                                                              moParentAssemblyTemplateID,
                                                                              moParentAssemblyType,
                                                                              ElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseAssemblyInstance = moWS.getAssemblyInstance(AssemblyTemplateID,
                                                                                      ReturnAssemblyTemplateTypeFromString(AssemblyType),
                                                                                      moParentAssemblyTemplateID,
                                                                                      moParentAssemblyType,
                                                                                      ElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseAssemblyInstance) Then
                    If Not IsNothing(moResponseAssemblyInstance.AssemblyInstance) AndAlso
                       muAssemblyInstance.loadFromType(moResponseAssemblyInstance.AssemblyInstance) Then
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                        moResult.setPayload(muAssemblyInstance)
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseAssemblyInstance = Nothing
                muAssemblyInstance = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult
    End Function

#Region " Metadata"

    ''' <summary>
    ''' Project-scoped request: ProjectID goes into the header and no calculation is set. The
    ''' project's cost groups come back as a tcmCostGroupList, or Empty.
    ''' </summary>
    Friend Function getCostGroupList(ProjectID As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseCostGroupList As VelroLio.QuantityService.CostGroupListResponse = Nothing
        Dim muCostGroupList As New tcmCostGroupList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                        moResponseCostGroupList = moWS.getCostGroupList()
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                moResponseCostGroupList = moWS.getCostGroupList()
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseCostGroupList) Then
                    If Not IsNothing(moResponseCostGroupList.CostGroups) AndAlso _
                       moResponseCostGroupList.CostGroups.Length > 0 Then
                        If muCostGroupList.loadFromType(moResponseCostGroupList.CostGroups) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muCostGroupList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseCostGroupList = Nothing
                muCostGroupList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult
    End Function

    ''' <summary>
    ''' Project-scoped group lookup. The service receives the category before the element filter,
    ''' the reverse of this method's parameter order.
    ''' </summary>
    Friend Function getGroupList(ProjectID As String, vElementFilter As Integer, vGroupCategory As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseGroupList As VelroLio.QuantityService.GroupListResponse = Nothing
        Dim muGroupList As New tcmGroupList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                        moResponseGroupList = moWS.getGroupList(vGroupCategory, vElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                moResponseGroupList = moWS.getGroupList(vGroupCategory, vElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseGroupList) Then
                    If Not IsNothing(moResponseGroupList.Groups) AndAlso _
                       moResponseGroupList.Groups.Length > 0 Then
                        If muGroupList.loadFromType(moResponseGroupList.Groups) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muGroupList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseGroupList = Nothing
                muGroupList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult
    End Function

    ''' <summary>
    ''' Project-scoped location lookup with ElementFilter passed through. getLocationList2 also
    ''' fills a tcmLocationList, but through a different service operation that takes no filter.
    ''' </summary>
    Friend Function getLocationList(ProjectID As String, ElementFilter As Integer) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseLocationList As VelroLio.QuantityService.LocationListResponse = Nothing
        Dim muLocationList As New tcmLocationList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                        moResponseLocationList = moWS.getLocationList(ElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                moResponseLocationList = moWS.getLocationList(ElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseLocationList) Then
                    If Not IsNothing(moResponseLocationList.Locations) AndAlso _
                        moResponseLocationList.Locations.Length > 0 Then
                        If muLocationList.loadFromType(moResponseLocationList.Locations) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muLocationList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseLocationList = Nothing
                muLocationList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    Friend Function getLocationList2(ProjectID As String) As tcmResult
        Dim moLocationResponse As VelroLio.QuantityService.LocationList2Response = Nothing
        Dim moLocationList As New tcmLocationList()

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moLocationResponse = moWS.getLocationList2()
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 ' Does nothing when no response was stored, leaving the result as
                                 ' ExecuteWSCall set it after a failure.
                                 If Not IsNothing(moLocationResponse) Then
                                     If Not IsNothing(moLocationResponse.Locations) AndAlso moLocationResponse.Locations.Length > 0 Then
                                         If moLocationList.loadFromType(moLocationResponse.Locations) Then
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                             voResult.setPayload(moLocationList)
                                         Else
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                         End If
                                     Else
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                                     End If
                                 End If
                             End Sub)

    End Function

    ''' <summary>
    ''' Project-scoped space lookup through ExecuteWSCall. A missing or zero-length Spaces array
    ''' gives Empty.
    ''' </summary>
    Friend Function getSpaceList(ProjectID As String, ElementFilter As Integer) As tcmResult
        Dim moSpaceResponse As VelroLio.QuantityService.SpaceListResponse = Nothing
        Dim moSpaceList As New tcmSpaceList()

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moSpaceResponse = moWS.getSpaceList(ElementFilter)
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If Not IsNothing(moSpaceResponse) Then
                                     If Not IsNothing(moSpaceResponse.Spaces) AndAlso moSpaceResponse.Spaces.Length > 0 Then
                                         If moSpaceList.loadFromType(moSpaceResponse.Spaces) Then
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                             voResult.setPayload(moSpaceList)
                                         Else
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                         End If
                                     Else
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                                     End If
                                 End If
                             End Sub)
    End Function

    ''' <summary>
    ''' The tasks sit inside a wrapper, so both the wrapper and its inner TaskComposites array are
    ''' checked, and then the wrapper itself is passed to loadFromType.
    ''' </summary>
    Friend Function getScheduleTaskListByLocation(ProjectID As String) As tcmResult
        Dim moTaskListResponse As VelroLio.QuantityService.TaskListByLocationResponse = Nothing
        Dim moTaskCompositeList As New tcmTaskCompositeList()

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moTaskListResponse = moWS.getScheduleTaskListByLocation()
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If Not IsNothing(moTaskListResponse) Then
                                     If Not IsNothing(moTaskListResponse.TaskCompositeList) AndAlso _
                                        Not IsNothing(moTaskListResponse.TaskCompositeList.TaskComposites) AndAlso _
                                        moTaskListResponse.TaskCompositeList.TaskComposites.Length > 0 Then
                                         If moTaskCompositeList.loadFromType(moTaskListResponse.TaskCompositeList) Then
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                             voResult.setPayload(moTaskCompositeList)
                                         Else
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                         End If
                                     Else
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                                     End If
                                 End If
                             End Sub)
    End Function

    ''' <summary>
    ''' Uploads the task list, converted with loadToType, and returns the date the server sends back
    ''' as an XML date string payload. mdReturnDate stays Date.MinValue when the call did not return
    ''' a date. The handler treats that value as no result and leaves the result as it is.
    ''' </summary>
    Friend Function setScheduleTaskListByLocation(ProjectID As String, TaskCompositeList As tcmTaskCompositeList) As tcmResult
        Dim mdReturnDate As Date

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     mdReturnDate = moWS.setScheduleTaskListByLocation(TaskCompositeList.loadToType())
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If Not IsNothing(mdReturnDate) AndAlso Not mdReturnDate.Equals(Date.MinValue) Then
                                     voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                     voResult.setPayload(ConvertDateToXMLString(mdReturnDate))
                                 End If

                             End Sub)
    End Function

    ''' <summary>
    ''' Clears the schedule lock of the project in the header. Success means only that ExecuteWSCall
    ''' recorded no error.
    ''' </summary>
    Friend Function clearScheduleLock(ProjectId As String) As tcmResult
        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectId, "")
                                     moWS.clearScheduleLock()
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If voResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                                     voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                 End If

                             End Sub)

    End Function

    ''' <summary>
    ''' Not scoped to a project or calculation; the header carries only the session. Locks come back
    ''' as a tcmScheduleLockList, Empty when there are none.
    ''' </summary>
    Friend Function getScheduleLockList() As tcmResult
        Dim moResponse As VelroLio.QuantityService.ScheduleLockListResponse = Nothing
        Dim moScheduleLockList As New tcmScheduleLockList()

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", "")
                                     moResponse = moWS.getScheduleLockList()
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If Not IsNothing(moResponse) Then
                                     If Not IsNothing(moResponse.ScheduleLocks) AndAlso moResponse.ScheduleLocks.Length > 0 Then
                                         If moScheduleLockList.loadFromType(moResponse.ScheduleLocks) Then
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                             voResult.setPayload(moScheduleLockList)
                                         Else
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                         End If
                                     Else
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                                     End If
                                 End If
                             End Sub)
    End Function

    ''' <summary>
    ''' The whole response goes to loadFromType, so there is no Empty case. A response gives OK or
    ''' Error, and no response leaves the result unchanged.
    ''' </summary>
    Friend Function getNrOfActiveProjects() As tcmResult
        Dim moResponse As VelroLio.QuantityService.getNrOfActiveProjectsResponse = Nothing
        Dim moActiveProjects As New tcmActiveProjects()

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", "")
                                     moResponse = moWS.getNrOfActiveProjects()
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If Not IsNothing(moResponse) Then
                                     If moActiveProjects.loadFromType(moResponse) Then
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                         voResult.setPayload(moActiveProjects)
                                     Else
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                     End If
                                 End If
                             End Sub)
    End Function

    ''' <summary>
    ''' Same handling as getNrOfActiveProjects, with the whole response loaded into a
    ''' tcmProjectGroupList.
    ''' </summary>
    Friend Function getProjectGroupList() As tcmResult
        Dim moResponse As VelroLio.QuantityService.ProjectGroupListResponse = Nothing
        Dim moProjectGroupList As New tcmProjectGroupList()

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", "")
                                     moResponse = moWS.getProjectGroupList()
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If Not IsNothing(moResponse) Then
                                     If moProjectGroupList.loadFromType(moResponse) Then
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                         voResult.setPayload(moProjectGroupList)
                                     Else
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                     End If
                                 End If
                             End Sub)
    End Function

    ''' <summary>
    ''' Reads tag names for one assembly type in the project. A response whose ProjectTagNames is
    ''' Nothing is skipped just like no response at all, so there is no Empty outcome.
    ''' </summary>
    Friend Function getProjectTagNames(ProjectID As String,
                                       AssemblyType As String) As tcmResult
        Dim moResponse As VelroLio.QuantityService.ProjectTagNamesResponse = Nothing
        Dim moProjectTagNames As New tcmProjectTagNames()

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moResponse = moWS.getProjectTagNames(ReturnAssemblyTypeFromString(AssemblyType))
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If Not IsNothing(moResponse) AndAlso Not IsNothing(moResponse.ProjectTagNames) Then
                                     If moProjectTagNames.loadFromType(moResponse.ProjectTagNames) Then
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                         voResult.setPayload(moProjectTagNames)
                                     Else
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                     End If
                                 End If
                             End Sub)

    End Function

    ''' <summary>
    ''' Sends tag names for one assembly type, converted with loadToType inside the request lambda
    ''' so that a conversion failure becomes an error result. Success is inferred from the absence
    ''' of a recorded error.
    ''' </summary>
    Friend Function addProjectTagNames(ProjectID As String,
                                       AssemblyType As String,
                                       ProjectTagNames As tcmProjectTagNames) As tcmResult
        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moWS.addProjectTagNames(ReturnAssemblyTypeFromString(AssemblyType), ProjectTagNames.loadToType())

                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If voResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                                     voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                 End If
                             End Sub)

    End Function

    ''' <summary>
    ''' Creates a project in a group; the header carries only the session. Unlike the other write
    ''' methods, success needs a returned Project2 that loads into tcmProject2. A missing one is an
    ''' error even when no fault occurred.
    ''' </summary>
    Friend Function addProject(ProjectGroup As String,
                               Number As String,
                               Name As String) As tcmResult
        Dim moResponse As VelroLio.QuantityService.AddProjectResponse = Nothing
        Dim moProject As New tcmProject2()

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", "")
                                     moResponse = moWS.addProject(ProjectGroup, Number, Name)
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 ' Checked first so that a fault already recorded by ExecuteWSCall
                                 ' is left as it is.
                                 If voResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                                     If Not IsNothing(moResponse) AndAlso Not IsNothing(moResponse.Project2) Then
                                         If moProject.loadFromType(moResponse.Project2) Then
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                             voResult.setPayload(moProject)
                                         Else
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                         End If
                                     Else
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                     End If

                                 End If
                             End Sub)

    End Function

    ''' <summary>
    ''' Removes the tag names of one assembly type from the project named in the header.
    ''' </summary>
    Friend Function deleteProjectTagNames(ProjectID As String,
                                          AssemblyType As String) As tcmResult
        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moWS.deleteProjectTagNames(ReturnAssemblyTypeFromString(AssemblyType))

                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If voResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                                     voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                 End If
                             End Sub)

    End Function

    ''' <summary>
    ''' Deletes the project named in the header. The service call takes no arguments, so ProjectID
    ''' reaches the server only through ReturnQuantityServiceReference.
    ''' </summary>
    Friend Function deleteProject(ProjectID As String) As tcmResult
        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moWS.deleteProject()

                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If voResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                                     voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                 End If
                             End Sub)

    End Function

    ''' <summary>
    ''' Same shape as deleteProject, acting on the locations of the project in the header.
    ''' </summary>
    Friend Function deleteLocations(ProjectID As String) As tcmResult
        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moWS.deleteLocations()

                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If voResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                                     voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                 End If
                             End Sub)

    End Function

    ''' <summary>
    ''' Sets the active flag of the project in the header. The OK result carries no payload.
    ''' </summary>
    Friend Function setProjectActive(ProjectID As String,
                                     IsActive As Boolean) As tcmResult
        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moWS.setProjectActive(IsActive)

                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If voResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                                     voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                 End If
                             End Sub)

    End Function

    ''' <summary>
    ''' Sends the caller's location list, converted with loadToType inside the request lambda, so a
    ''' conversion failure becomes an error result instead of an exception.
    ''' </summary>
    Friend Function addLocationList(ProjectID As String,
                                    LocationList As tcmLocationList) As tcmResult

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moWS.addLocationList(LocationList.loadToType())

                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If voResult.ResultType <> tcmResult.tcmResultType.tcmResultError Then
                                     voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                 End If
                             End Sub)

    End Function

    ''' <summary>
    ''' TaskType is converted inside the request lambda. The library templates come back as a
    ''' tcmTaskTemplateList, or Empty.
    ''' </summary>
    Friend Function getTaskTemplateLibraryList(ProjectID As String, TaskType As String) As tcmResult
        Dim moResponse As VelroLio.QuantityService.TaskTemplateLibraryListResponse = Nothing
        Dim moTaskTemplateList As New tcmTaskTemplateList()

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moResponse = moWS.getTaskTemplateLibraryList(ReturnTaskTypeEnumFromString(TaskType))
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If Not IsNothing(moResponse) Then
                                     If Not IsNothing(moResponse.TaskTemplates) AndAlso moResponse.TaskTemplates.Length > 0 Then
                                         If moTaskTemplateList.loadFromType(moResponse.TaskTemplates) Then
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                             voResult.setPayload(moTaskTemplateList)
                                         Else
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                         End If
                                     Else
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                                     End If
                                 End If
                             End Sub)
    End Function

    ''' <summary>
    ''' Project-scoped resource library. A missing or zero-length Resources array gives Empty.
    ''' </summary>
    Friend Function getScheduleResourceLibraryList(ProjectID As String) As tcmResult
        Dim moResponse As VelroLio.QuantityService.ScheduleResourceLibraryListResponse = Nothing
        Dim moResourceList As New tcmResourceList()

        Return ExecuteWSCall(Sub(vUnused)
                                 Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, ProjectID, "")
                                     moResponse = moWS.getScheduleResourceLibraryList()
                                 End Using
                             End Sub,
                             Sub(voResult)
                                 If Not IsNothing(moResponse) Then
                                     If Not IsNothing(moResponse.Resources) AndAlso moResponse.Resources.Length > 0 Then
                                         If moResourceList.loadFromType(moResponse.Resources) Then
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                                             voResult.setPayload(moResourceList)
                                         Else
                                             voResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                                         End If
                                     Else
                                         voResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                                     End If
                                 End If
                             End Sub)
    End Function

#End Region

#Region " Quantities"

    ''' <summary>
    ''' Lists the calculation's sources as a tcmSourceList, Empty when there are none. The header
    ''' carries the calculation and no project.
    ''' </summary>
    Friend Function getSourceList(CalculationID As String) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseSourceList As VelroLio.QuantityService.SourceListResponse = Nothing
        Dim muSourceList As New tcmSourceList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseSourceList = moWS.getSourceList()
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseSourceList = moWS.getSourceList()
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseSourceList) Then
                    If Not IsNothing(moResponseSourceList.Sources) AndAlso _
                       moResponseSourceList.Sources.Length > 0 Then
                        If muSourceList.loadFromType(moResponseSourceList.Sources) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muSourceList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseSourceList = Nothing
                muSourceList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' The returned payload is the response's Locations array loaded into a tcmLocationList, and
    ''' the instance arguments form the query. Parent defaults work as in getAssemblyInstance: a
    ''' blank type becomes BUILDINGELEMENT and a blank ID is sent as Nothing.
    ''' </summary>
    Friend Function getAssemblyInstanceList(CalculationID As String,
                                            AssemblyTemplateID As String,
                                            AssemblyType As String,
                                            ElementFilter As Integer,
                                            Optional ParentAssemblyTemplateID As String = "",
                                            Optional ParentAssemblyType As String = "") As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseAssemblyInstanceList As VelroLio.QuantityService.AssemblyInstanceListResponse = Nothing
        Dim muLocationList As New tcmLocationList()
        Dim moParentAssemblyTemplateID As String = Nothing
        Dim moParentAssemblyType As QuantityService.ParentAssemblyTypeEnum

        If msSessionID <> "" Then
            Try

                Try
                    If Len(Trim(ParentAssemblyType)) = 0 Then
                        moParentAssemblyType = QuantityService.ParentAssemblyTypeEnum.BUILDINGELEMENT
                    Else
                        moParentAssemblyType = ReturnParentAssemblyTypeFromString(ParentAssemblyType)
                    End If

                    If Len(Trim(ParentAssemblyTemplateID)) = 0 Then
                        moParentAssemblyTemplateID = Nothing
                    Else
                        moParentAssemblyTemplateID = ParentAssemblyTemplateID
                    End If


                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseAssemblyInstanceList = moWS.getAssemblyInstanceList(AssemblyTemplateID,
                                                                                  ReturnAssemblyTemplateTypeFromString(AssemblyType),
                                                                                  moParentAssemblyTemplateID,
                                                                                  moParentAssemblyType,
                                                                                  ElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseAssemblyInstanceList = moWS.getAssemblyInstanceList(AssemblyTemplateID,
                                                                                          ReturnAssemblyTemplateTypeFromString(AssemblyType),
                                                                                          moParentAssemblyTemplateID,
                                                                                          moParentAssemblyType,
                                                                                          ElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseAssemblyInstanceList) Then
                    ' Locations is the only part of the response that is read.
                    If Not IsNothing(moResponseAssemblyInstanceList.Locations) AndAlso _
                        moResponseAssemblyInstanceList.Locations.Length > 0 Then
                        If muLocationList.loadFromType(moResponseAssemblyInstanceList.Locations) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muLocationList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If
                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseAssemblyInstanceList = Nothing
                muLocationList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Reads item quantities below one assembly template as a tcmItemCompositeList. AssemblyType
    ''' goes through ReturnChildItemAssemblyTemplateTypeFromString.
    ''' </summary>
    Friend Function getChildItemQuantityList(CalculationID As String, _
                                             AssemblyTemplateID As String, _
                                             AssemblyType As String, _
                                             TemplateElementFilter As Integer, _
                                             InstanceElementFilter As Integer) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseItemCompositeList As VelroLio.QuantityService.ChildItemQuantityListResponse = Nothing
        Dim muItemCompositeList As New tcmItemCompositeList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        ' The third service argument is Nothing on both attempts.
                        moResponseItemCompositeList = moWS.getChildItemQuantityList(ReturnChildItemAssemblyTemplateTypeFromString(AssemblyType), AssemblyTemplateID, Nothing, TemplateElementFilter, InstanceElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseItemCompositeList = moWS.getChildItemQuantityList(ReturnChildItemAssemblyTemplateTypeFromString(AssemblyType), AssemblyTemplateID, Nothing, TemplateElementFilter, InstanceElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseItemCompositeList) Then
                    If Not IsNothing(moResponseItemCompositeList.ItemComposites) AndAlso _
                       moResponseItemCompositeList.ItemComposites.Length > 0 Then

                        If muItemCompositeList.loadFromType(moResponseItemCompositeList.ItemComposites) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muItemCompositeList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If

                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseItemCompositeList = Nothing
                muItemCompositeList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

    ''' <summary>
    ''' Reads the calculation's item quantities for one LocationID with both filters passed through.
    ''' The result is a tcmItemCompositeList, or Empty when the server returns none.
    ''' </summary>
    Friend Function getItemList(CalculationID As String, _
                                LocationID As String, _
                                TemplateElementFilter As Integer, _
                                InstanceElementFilter As Integer) As tcmResult
        Dim moResult As New tcmResult()
        Dim moSessionResult As New tcmResult()
        Dim moError As New tcmErrorMessage
        Dim moResponseItemCompositeList As VelroLio.QuantityService.ItemListResponse = Nothing
        Dim muItemCompositeList As New tcmItemCompositeList()

        If msSessionID <> "" Then
            Try

                Try
                    Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                        moResponseItemCompositeList = moWS.getItemList(LocationID, TemplateElementFilter, InstanceElementFilter)
                    End Using

                Catch muSoapEx As System.Web.Services.Protocols.SoapException
                    If moService1.IsSessionExpiredError(muSoapEx) Then
                        ' create a new session
                        moSessionResult = createSession()

                        ' if successful, repeat the method
                        If moSessionResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
                            Using moWS As VelroLio.QuantityService.tcmXML = ReturnQuantityServiceReference(msSessionID, "", CalculationID)
                                moResponseItemCompositeList = moWS.getItemList(LocationID, TemplateElementFilter, InstanceElementFilter)
                            End Using
                        Else
                            moResult.setErrorMessage(moSessionResult.ErrorMessage)
                        End If
                    Else
                        moResult.setErrorMessage(tcmService1.getSOAPError(muSoapEx))
                    End If
                End Try

                If Not IsNothing(moResponseItemCompositeList) Then
                    If Not IsNothing(moResponseItemCompositeList.ItemComposites) AndAlso _
                       moResponseItemCompositeList.ItemComposites.Length > 0 Then

                        If muItemCompositeList.loadFromType(moResponseItemCompositeList.ItemComposites) Then
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultOK)
                            moResult.setPayload(muItemCompositeList)
                        Else
                            moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                        End If

                    Else
                        moResult.SetResultType(tcmResult.tcmResultType.tcmResultEmpty)
                    End If
                End If

            Catch poSoapException As System.Web.Services.Protocols.SoapException
                moResult.SetResultType(tcmResult.tcmResultType.tcmResultError)
                moError = tcmService1.getSOAPError(poSoapException)
                moResult.setErrorMessage(moError)
            Catch poException As Exception
                moError = tcmService1.getError(poException)
                moResult.setErrorMessage(moError)
            Finally
                moResponseItemCompositeList = Nothing
                muItemCompositeList = Nothing
                moSessionResult = Nothing
            End Try
        Else
            moError = getError_NoSession()
            moResult.setErrorMessage(moError)
        End If

        moError = Nothing
        Return moResult

    End Function

#End Region

#Region " Proxy "

    ''' <summary>
    ''' Shared, so it can give a proxy to any SOAP client. A blank address selects the system proxy
    ''' with the process's default network credentials, ignoring the port and user settings.
    ''' Otherwise a proxy for the given host and port is built, with either default credentials or
    ''' the given user and password. Example: host H with port 8080 gives a proxy on H at port 8080.
    ''' </summary>
    Friend Shared Sub SetProxyToWSReference(voWS As System.Web.Services.Protocols.SoapHttpClientProtocol,
                                            vUseSystemProxy As Boolean,
                                            vAddress As String,
                                            vPort As Integer,
                                            vUseDefaultCredentials As Boolean,
                                            vUsername As String,
                                            vPassword As String)
        ' Nothing and spaces-only text count as blank too, since Len(Trim(...)) is 0 for both.
        If Len(Trim(vAddress)) = 0 Then
            Dim moWebProxy As System.Net.IWebProxy = System.Net.WebRequest.GetSystemWebProxy()
            ' The system proxy always gets the default network credentials, whatever proxy user
            ' was configured.
            moWebProxy.Credentials = System.Net.CredentialCache.DefaultNetworkCredentials

            voWS.Proxy = moWebProxy
            moWebProxy = Nothing
        Else
            ' The port arrives already parsed. A blank or non-numeric port text has become 0 in
            ' ReturnQuantityServiceReference and is passed as is.
            Dim moProxyReference As New System.Net.WebProxy(vAddress, vPort)

            If vUseDefaultCredentials Then
                moProxyReference.Credentials = System.Net.CredentialCache.DefaultNetworkCredentials
            Else
                ' The choice between default and explicit credentials is made by the caller from
                ' the user name alone, so a configured user with an empty password is sent as
                ' such.
                moProxyReference.Credentials = New System.Net.NetworkCredential(vUsername, vPassword)
            End If


            voWS.Proxy = moProxyReference

            moProxyReference = Nothing
        End If
    End Sub

#End Region

End Class
