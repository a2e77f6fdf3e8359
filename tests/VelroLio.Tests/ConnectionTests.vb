Imports Xunit

''' <summary>
''' Connection settings of a session: HTTP proxy, timeouts, certificate errors, Windows-domain
''' login, request trace and log file.
''' </summary>
Public Class ConnectionTests

    <Fact>
    Public Sub ProxyWithoutUserCarriesCallsUntilDeleted()
        Using loServer As New StandIn(), loFront As New TinyProxy(ReverseTo:=loServer.Url), loProxy As New TinyProxy()
            Dim loSession As New tcmSession1()
            ' An empty user and password set a proxy that needs no authentication.
            loSession.setProxyConfiguration("127.0.0.1", CStr(loProxy.Port), "", "")
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loSession.login(loFront.Url, "anna", "secret").ResultType)
            ' The count comes from the proxy log for URLs under the front's base URL, and logging
            ' in makes two such requests here.
            Assert.Equal(2, loProxy.Requests(loFront.Url))

            ' From here on the session connects directly, so the next call must leave the proxy
            ' count at 2.
            loSession.deleteProxyConfiguration()
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loSession.addProject("", "P-1", "Project P-1").ResultType)
            Assert.Equal(2, loProxy.Requests(loFront.Url))
        End Using
    End Sub

    <Fact>
    Public Sub ProxyWithUserCarriesCalls()
        Using loServer As New StandIn(), loFront As New TinyProxy(ReverseTo:=loServer.Url), loProxy As New TinyProxy("carl", "proxypw")
            Dim loSession As New tcmSession1()
            loSession.setProxyConfiguration("127.0.0.1", CStr(loProxy.Port), "carl", "proxypw")
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loSession.login(loFront.Url, "anna", "secret").ResultType)
            ' Only a lower bound is checked, so extra requests through the authenticating proxy do
            ' not fail the test.
            Assert.True(loProxy.Requests(loFront.Url) >= 2)
        End Using
    End Sub

    <Fact>
    Public Sub CallToSlowServerEndsWithErrorAfterTimeout()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            loServer.Server.Delay = 4000
            Dim loWatch As Stopwatch = Stopwatch.StartNew()
            ' Both calls must end in an error, and the elapsed-time check afterwards shows that
            ' neither waited for the answer.
            loSession.SetHTTPTimeouts(0, 1000, 1000, 1000)
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, loSession.addProject("", "P-1", "Project P-1").ResultType)
            ' Timeout, set on its own after SetHTTPTimeouts, applies to the next call.
            loSession.Timeout = 500
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, loSession.addProject("", "P-2", "Project P-2").ResultType)
            ' About 1000 ms for the first call plus about 500 ms for the second gives roughly 1500
            ' ms, which falls inside 1400 to 3500. Waiting out the 4000 ms delay on either call
            ' would pass the upper bound.
            Assert.InRange(loWatch.ElapsedMilliseconds, 1400, 3500)
        End Using
    End Sub

    <Fact>
    Public Sub IgnoringCertificateErrorsHoldsForThatSessionOnly()
        Using loServer As New StandIn(), loFront As New TlsFront(New Uri(loServer.Url).Port)
            Dim loFlagged As New tcmSession1()
            ' The flag must not leak into other sessions: a fresh session against the same front
            ' fails to log in.
            loFlagged.SetIgnoreServerSSLCertErrorFlag(1)
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loFlagged.login(loFront.Url, "anna", "secret").ResultType)
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, New tcmSession1().login(loFront.Url, "anna", "secret").ResultType)

            Dim loSession As New tcmSession1()
            loSession.IgnoreSSLCertErrors = True
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loSession.login(loFront.Url, "anna", "secret").ResultType)
            ' Turning the property off after login makes the next call fail, so the setting is
            ' read for each call and not fixed at login.
            loSession.IgnoreSSLCertErrors = False
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, loSession.addProject("", "P-1", "Project P-1").ResultType)
        End Using
    End Sub

    <Fact>
    Public Sub DomainLoginUsesHttpCredentials()
        Using loServer As New StandIn()
            Dim loSession As New tcmSession1()
            ' A user name with a domain prefix and backslash logs in through HTTP credentials. A
            ' later call still succeeds, while a wrong password makes the login itself fail.
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loSession.login(loServer.Url, "CORP\bert", "domainpw").ResultType)
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loSession.addProject("", "P-1", "Project P-1").ResultType)
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, New tcmSession1().login(loServer.Url, "CORP\bert", "wrong").ResultType)
        End Using
    End Sub

    <Fact>
    Public Sub LastRequestAndResponseHoldTheEnvelopes()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            loSession.addProject("", "P-1", "Project P-1")
            ' LastRequest and LastResponse hold the raw XML of the latest call, here the
            ' addProject request and its response element.
            Assert.Contains("<addProject ", loSession.LastRequest)
            Assert.Contains("<addProjectResponse ", loSession.LastResponse)
        End Using
    End Sub

    <Fact>
    Public Sub LogFileGetsRequestsAndResponses()
        ' The switch file sits beside the library's assembly. Its text, the log path followed by a
        ' line feed, names where the log is written.
        Dim lsSwitch As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(tcmSession1).Assembly.Location), "WriteVelroLioLog.txt")
        Dim lsLog As String = IO.Path.GetTempFileName()
        Try
            IO.File.WriteAllText(lsSwitch, lsLog & vbLf)
            Using loServer As New StandIn()
                loServer.Login().addProject("", "P-1", "Project P-1")
            End Using
            Dim lsText As String = IO.File.ReadAllText(lsLog)
            Assert.Contains("Request: <?xml", lsText)
            Assert.Contains("<addProject ", lsText)
            Assert.Contains("<addProjectResponse ", lsText)
        Finally
            ' Deleting the switch keeps logging off for other tests that load the same assembly.
            IO.File.Delete(lsSwitch)
            IO.File.Delete(lsLog)
        End Try
    End Sub

End Class

''' <summary>
''' A tinyproxy with its own config and log file on a free loopback port: an HTTP proxy, optionally
''' with Basic authentication for one user, or, with ReverseTo, a front that passes every request on
''' to that server. Clients send requests for loopback URLs (127.x, localhost) past any proxy, so a
''' front answers under Url, 127.0.0.2 written as an IPv6-mapped address, which they don't take for
''' loopback; the stand-in itself only answers requests addressed to 127.0.0.1.
''' </summary>
Public Class TinyProxy
    Implements IDisposable

    ''' <summary>
    ''' The free port is found by binding port 0 and releasing it, then handed to the proxy process
    ''' through its config.
    ''' </summary>
    Public ReadOnly Port As Integer
    Public ReadOnly Url As String
    Private ReadOnly msDir As String
    Private ReadOnly moProcess As Process

    Public Sub New(Optional ByVal User As String = Nothing, Optional ByVal Password As String = Nothing, Optional ByVal ReverseTo As String = Nothing)
        ' A plain proxy listens on the ordinary loopback address. A front takes the second
        ' loopback address, so that its Url escapes the loopback bypass described in the summary.
        Dim lsAddress As String = If(ReverseTo Is Nothing, "127.0.0.1", "127.0.0.2")
        Dim loProbe As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Parse(lsAddress), 0)
        loProbe.Start()
        Port = CType(loProbe.LocalEndpoint, System.Net.IPEndPoint).Port
        loProbe.Stop()
        Url = "http://[::ffff:" & lsAddress & "]:" & Port & "/"
        ' Each instance gets a fresh directory for its config and log, so two proxies never share
        ' a log and Dispose can remove everything at once.
        msDir = IO.Path.Combine(IO.Path.GetTempPath(), "tinyproxy-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(msDir)
        ' The log path is quoted in the config so that a temp path with spaces stays one value.
        ' Allow admits only loopback clients.
        Dim lsConfig As String = "Port " & Port & vbLf & "Listen " & lsAddress & vbLf & "Timeout 60" & vbLf &
            "LogFile """ & LogFile & """" & vbLf & "LogLevel Info" & vbLf & "Allow 127.0.0.0/8" & vbLf
        ' Basic authentication is added only when a user is given, and the password is written as
        ' passed.
        If User IsNot Nothing Then lsConfig &= "BasicAuth " & User & " " & Password & vbLf
        ' ReverseOnly makes the front act only as a reverse proxy that maps the root path to
        ' ReverseTo.
        If ReverseTo IsNot Nothing Then lsConfig &= "ReversePath ""/"" """ & ReverseTo & """" & vbLf & "ReverseOnly Yes" & vbLf
        IO.File.WriteAllText(IO.Path.Combine(msDir, "tinyproxy.conf"), lsConfig)
        ' -d keeps the proxy in the foreground, so this Process object tracks it and Dispose can
        ' kill it.
        moProcess = Process.Start(New ProcessStartInfo("tinyproxy", "-d -c " & IO.Path.Combine(msDir, "tinyproxy.conf")) With {.UseShellExecute = False})
        ' Ready once the port takes connections.
        For liTry As Integer = 1 To 100
            ' There are up to 100 tries 50 ms apart, about 5 seconds in all. If no try connects,
            ' the constructor still returns without an error.
            Try
                Using loClient As New System.Net.Sockets.TcpClient(lsAddress, Port)
                End Using
                Exit For
            Catch ex As System.Net.Sockets.SocketException
                Threading.Thread.Sleep(50)
            End Try
        Next
    End Sub

    Private ReadOnly Property LogFile As String
        Get
            Return IO.Path.Combine(msDir, "tinyproxy.log")
        End Get
    End Property

    ''' <summary>The number of requests the proxy logged for URLs under this base URL.</summary>
    Public Function Requests(ByVal vBaseUrl As String) As Integer
        ' A line counts only if it carries the request marker and the base URL preceded by a
        ' space. The whole log is read on every call, so counts are cumulative since the proxy
        ' started.
        Return IO.File.ReadAllLines(LogFile).Count(Function(l) l.Contains("Request (file descriptor") AndAlso l.Contains(" " & vBaseUrl))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The process is killed only if still running, and WaitForExit ensures it is gone before
        ' its directory, log included, is removed.
        If Not moProcess.HasExited Then moProcess.Kill()
        moProcess.WaitForExit()
        IO.Directory.Delete(msDir, True)
    End Sub
End Class

''' <summary>
''' A TLS front on a free loopback port that passes each connection on to a local port. Its
''' certificate is self-signed, made by openssl for this front, so no client trusts it.
''' </summary>
Public Class TlsFront
    Implements IDisposable

    Public ReadOnly Url As String
    Private ReadOnly miTargetPort As Integer
    Private ReadOnly moCertificate As System.Security.Cryptography.X509Certificates.X509Certificate2
    ''' <summary>
    ''' Port 0 lets the system pick a free port, and the actual port is read after Start.
    ''' </summary>
    Private ReadOnly moListener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)

    Public Sub New(ByVal vTargetPort As Integer)
        miTargetPort = vTargetPort
        ' The key and certificate files exist only in this temp directory. Finally removes it once
        ' the PFX is loaded into memory, and also when openssl throws.
        Dim lsDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "tlsfront-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(lsDir)
        Try
            ' The CN matches the host in Url, yet validation still fails because the certificate
            ' is self-signed.
            OpenSsl(lsDir, "req -x509 -newkey rsa:2048 -nodes -keyout key.pem -out cert.pem -days 1 -subj /CN=127.0.0.1")
            ' Mono reads PKCS#12 files only with these older algorithms.
            OpenSsl(lsDir, "pkcs12 -export -out cert.pfx -inkey key.pem -in cert.pem -passout pass: -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1")
            ' The empty password matches the empty "pass:" given to the export above.
            moCertificate = New System.Security.Cryptography.X509Certificates.X509Certificate2(IO.Path.Combine(lsDir, "cert.pfx"), "")
        Finally
            IO.Directory.Delete(lsDir, True)
        End Try
        moListener.Start()
        Url = "https://127.0.0.1:" & CType(moListener.LocalEndpoint, System.Net.IPEndPoint).Port & "/"
        ' Connections are accepted on a background thread, so that thread never keeps the test
        ' process alive.
        Dim loThread As New Threading.Thread(AddressOf Accept)
        loThread.IsBackground = True
        loThread.Start()
    End Sub

    Private Shared Sub OpenSsl(ByVal vDir As String, ByVal vArguments As String)
        ' Standard error is redirected and read to the end before WaitForExit, so openssl cannot
        ' stall on a full pipe. A non-zero exit code throws with the arguments in the message.
        Using loProcess As Process = Process.Start(New ProcessStartInfo("openssl", vArguments) With {.WorkingDirectory = vDir, .UseShellExecute = False, .RedirectStandardError = True})
            loProcess.StandardError.ReadToEnd()
            loProcess.WaitForExit()
            If loProcess.ExitCode <> 0 Then Throw New Exception("openssl " & vArguments & " failed")
        End Using
    End Sub

    Private Sub Accept()
        Do
            Dim loClient As System.Net.Sockets.TcpClient
            Try
                ' AcceptTcpClient throws once Dispose stops the listener, which ends this loop and
                ' the thread.
                loClient = moListener.AcceptTcpClient()
            Catch ex As Exception
                Exit Do
            End Try
            ' Each connection is served on a pool thread, so a slow one does not hold up accepting
            ' the next.
            Threading.ThreadPool.QueueUserWorkItem(Sub(state) Pass(loClient))
        Loop
    End Sub

    ''' <summary>Copies both ways until either side closes; a failed handshake ends it.</summary>
    Private Sub Pass(ByVal voClient As System.Net.Sockets.TcpClient)
        Try
            Using loTls As New System.Net.Security.SslStream(voClient.GetStream()), loTarget As New System.Net.Sockets.TcpClient("127.0.0.1", miTargetPort)
                ' A client that rejects the certificate makes the handshake throw. The empty Catch
                ' then drops the connection, which the session sees as an error result.
                loTls.AuthenticateAsServer(moCertificate)
                ' Copying from server to client runs on a task while this thread copies from
                ' client to server.
                Dim loBack As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub() loTarget.GetStream().CopyTo(loTls))
                loTls.CopyTo(loTarget.GetStream())
                ' When the client stops sending, the connection to the target is half-closed so
                ' the target sees the end of the input. The code then waits for the reply copy to
                ' finish before both streams are disposed.
                loTarget.Client.Shutdown(System.Net.Sockets.SocketShutdown.Send)
                loBack.Wait()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' This only stops the listener. Connections already passed on keep running until either
        ' side closes.
        moListener.Stop()
    End Sub
End Class
