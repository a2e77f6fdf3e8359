Imports Xunit

Public Class SessionTests

    <Fact>
    Public Sub GetVersionAnswersServerVersion()
        Using loServer As New StandIn("1.2.3")
            Dim loResult As tcmResult = New tcmSession1().getVersion(loServer.Url)
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loResult.ResultType)
            Dim loVersion As tcmServerVersion = CType(loResult.Payload, tcmServerVersion)
            Assert.Equal("1.2.3", loVersion.Major & "." & loVersion.Minor & "." & loVersion.Patch)
        End Using
    End Sub

    <Fact>
    Public Sub LoginAndLogout()
        Using loServer As New StandIn()
            Dim loSession As New tcmSession1()
            Dim loResult As tcmResult = loSession.login(loServer.Url, "anna", "secret")
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loResult.ResultType)
            Assert.True(loSession.isLoggedIn)
            ' The server counts one session per login, and logout releases it.
            Assert.Equal(1, loServer.Server.OpenSessions)
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loSession.logout().ResultType)
            Assert.Equal(0, loServer.Server.OpenSessions)
        End Using
    End Sub

    <Fact>
    Public Sub AddProjectAnswersNewProjectWithCalculation()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalculationID As String = Nothing
            Dim loProject As tcmProject2 = StandIn.AddProject(loSession, "P-1", lsCalculationID)
            Assert.Equal("P-1", loProject.Identification.Number)
            Assert.True(loProject.IsActive)
            ' AddProject fills in the ID of the new project's first calculation, so a non-empty
            ' value shows one came with the project.
            Assert.NotEqual("", lsCalculationID)
        End Using
    End Sub

End Class
