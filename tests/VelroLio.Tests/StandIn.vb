' The library keeps its trace and log state in module variables, so tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the stand-in quantity server in-process on a free loopback port, with the test's own
''' data file, and logs a session in to it.
''' </summary>
Public Class StandIn
    Implements IDisposable

    Public ReadOnly Server As QuantityServer.Server

    Public Sub New(Optional ByVal Version As String = Nothing, Optional ByVal DataFile As String = "server.xml")
        Dim loProbe As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        loProbe.Start()
        Dim liPort As Integer = CType(loProbe.LocalEndpoint, System.Net.IPEndPoint).Port
        loProbe.Stop()
        Server = New QuantityServer.Server(liPort, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", DataFile), Version)
        Server.Start()
    End Sub

    Public ReadOnly Property Url As String
        Get
            Return Server.Url
        End Get
    End Property

    ''' <summary>A session logged in as the data file's user anna.</summary>
    Public Function Login() As tcmSession1
        Dim loSession As New tcmSession1()
        Dim loResult As tcmResult = loSession.login(Url, "anna", "secret")
        If loResult.ResultType <> tcmResult.tcmResultType.tcmResultOK Then
            Throw New Exception("login failed: " & loResult.ErrorMessage.Description)
        End If
        Return loSession
    End Function

    ''' <summary>
    ''' Adds a project through the session and answers it with its first calculation's ID.
    ''' </summary>
    Public Shared Function AddProject(ByVal voSession As tcmSession1, ByVal vNumber As String, ByRef rCalculationID As String) As tcmProject2
        Dim loProject As tcmProject2 = CType(voSession.addProject("", vNumber, "Project " & vNumber).Payload, tcmProject2)
        Dim loCalculations As tcmCalculationList = CType(voSession.getProjectCalculationList(loProject.ID, False).Payload, tcmCalculationList)
        rCalculationID = loCalculations(1).ID
        Return loProject
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Stop()
    End Sub
End Class
