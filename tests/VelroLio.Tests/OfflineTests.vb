Imports Xunit

''' <summary>
''' What a session answers before it has a server: no login, no server version.
''' </summary>
Public Class OfflineTests

    <Fact>
    Public Sub CallBeforeLoginAnswersNotLoggedIn()
        ' A new session has never logged in, and its calls answer an error result instead of
        ' throwing.
        Dim loSession As New tcmSession1()
        Dim loResult As tcmResult = loSession.getProjectList()

        Assert.False(loSession.isLoggedIn)
        Assert.Equal(tcmResult.tcmResultType.tcmResultError, loResult.ResultType)
        ' Error number 0000 marks a call made before login.
        Assert.Equal("0000", loResult.ErrorMessage.Number)
        Assert.Equal("Not Logged In", loResult.ErrorMessage.Description)
    End Sub

    <Fact>
    Public Sub GatedCallOnOlderServerAnswersVersionError()
        Dim loSession As New tcmSession1()
        ' Without a login the session compares against version 0.0.0. The 0001 message names both
        ' that version and the required 1.0.19, and this call gets 0001 rather than 0000, so its
        ' version check comes before the login check.
        Dim loResult As tcmResult = loSession.QuantityService.getAssemblyQuantityList2("1", "COMPONENT", True)

        Assert.Equal(tcmResult.tcmResultType.tcmResultError, loResult.ResultType)
        Assert.Equal("0001", loResult.ErrorMessage.Number)
        Assert.Contains("1.0.19", loResult.ErrorMessage.Description)
        Assert.Contains("0.0.0", loResult.ErrorMessage.Description)
    End Sub

End Class
