Imports Xunit

''' <summary>
''' Checks how a session reports a failed login, an unreachable server and server faults, and how it
''' recovers once the server has expired its session.
''' </summary>
Public Class SessionRuleTests

    <Fact>
    Public Sub WrongPasswordAnswersServerFault()
        Using loServer As New StandIn()
            Dim loSession As New tcmSession1()
            Dim loResult As tcmResult = loSession.login(loServer.Url, "anna", "wrong")
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, loResult.ResultType)
            Assert.Equal("Login failed: user name or password is not correct.", loResult.ErrorMessage.Description)
            ' A failed login leaves the session logged out.
            Assert.False(loSession.isLoggedIn)
        End Using
    End Sub

    <Fact>
    Public Sub GetVersionOfUnreachableUrlAnswersError()
        ' Port 1 on loopback is taken to have no listener. The failure comes back as an error
        ' result with a message, not as an exception.
        Dim loResult As tcmResult = New tcmSession1().getVersion("http://127.0.0.1:1/")
        Assert.Equal(tcmResult.tcmResultType.tcmResultError, loResult.ResultType)
        Assert.NotEqual("", loResult.ErrorMessage.Description)
    End Sub

    <Fact>
    Public Sub ExpiredSessionIsRenewedAndCallRepeatedOnce()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalculationID As String = Nothing
            Dim lsProjectID As String = StandIn.AddProject(loSession, "P-1", lsCalculationID).ID

            ' After the server drops every session, the next call still answers normally (Empty,
            ' as the project has no locations) with exactly one session open. So the client logged
            ' in again and repeated the call.
            loServer.Server.ExpireSessions()
            Assert.Equal(tcmResult.tcmResultType.tcmResultEmpty, loSession.getLocationList2(lsProjectID).ResultType)
            Assert.Equal(1, loServer.Server.OpenSessions)

            loServer.Server.ExpireSessions()
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loSession.setExternalData(lsCalculationID, "PROJECT", lsProjectID, "CAD", "N", "d").ResultType)
            Assert.Equal(1, loServer.Server.OpenSessions)

            ' A fault met after the renewal is passed through unchanged.
            loServer.Server.ExpireSessions()
            Dim loResult As tcmResult = loSession.getLocationList2("99999")
            Assert.Equal("Project 99999 does not exist.", loResult.ErrorMessage.Description)
            Assert.Equal(1, loServer.Server.OpenSessions)
        End Using
    End Sub

    <Fact>
    Public Sub OtherFaultIsReportedAndNotRetried()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim loResult As tcmResult = loSession.QuantityService.getLocationList("99999", True)
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, loResult.ResultType)
            Assert.Equal("Project 99999 does not exist.", loResult.ErrorMessage.Description)
            ' One open session shows the fault led to no new login.
            Assert.Equal(1, loServer.Server.OpenSessions)
        End Using
    End Sub

End Class
