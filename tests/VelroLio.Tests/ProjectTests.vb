Imports Xunit

Public Class ProjectTests

    Private Const OK As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultOK
    Private Const Empty As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultEmpty
    Private Const Err As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultError

    ''' <summary>
    ''' Returns the number of projects counted as active, for before-and-after checks.
    ''' </summary>
    Private Shared Function Used(ByVal voSession As tcmSession1) As Integer
        Return CType(voSession.getNrOfActiveProjects().Payload, tcmActiveProjects).Used
    End Function

    <Fact>
    Public Sub ActivateDeleteAndCountProjects()
        Using loServer As New StandIn(, "projects.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            ' The count goes to 2 of a total of 10 once N-1 is added, so the data file itself
            ' holds one active project.
            Dim loProject As tcmProject2 = StandIn.AddProject(loSession, "N-1", Nothing)
            Dim loCount As tcmActiveProjects = CType(loSession.getNrOfActiveProjects().Payload, tcmActiveProjects)
            Assert.Equal(10, loCount.Total)
            Assert.Equal(2, loCount.Used)
            ' Deactivating the new project takes the count from 2 to 1, and activating 200 brings
            ' it back to 2. Deleting 100 drops it to 1, so project 100 was active.
            Assert.Equal(OK, loSession.setProjectActive(loProject.ID, False).ResultType)
            Assert.Equal(1, Used(loSession))
            Assert.Equal(OK, loSession.setProjectActive("200", True).ResultType)
            Assert.Equal(2, Used(loSession))
            Assert.Equal(OK, loSession.deleteProject("100").ResultType)
            Assert.Equal(1, Used(loSession))
            ' A second delete of the same project is an error, not OK.
            Assert.Equal(Err, loSession.deleteProject("100").ResultType)

            ' Project groups and the AllowEmptyGroups flag come from the data file.
            Dim loGroups As tcmProjectGroupList = CType(loSession.getProjectGroupList().Payload, tcmProjectGroupList)
            Assert.True(loGroups.AllowEmptyGroups)
            Assert.Equal(2, loGroups.Count())
            Assert.Equal("Housing", loGroups(2).Name)
        End Using
    End Sub

    <Fact>
    Public Sub ListProjects()
        Using loServer As New StandIn(, "projects.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            ' getProjectList returns every project, including description and postal address.
            Dim loAll As tcmProjectList = CType(loSession.getProjectList().Payload, tcmProjectList)
            Assert.Equal(2, loAll.Count())
            Assert.Equal("A-1", loAll(1).Number)
            Assert.Equal("Head office", loAll(1).Description)
            Assert.Equal("Delft", loAll(1).PostalAddress.Town)

            ' With False, only one of the two projects comes back, and its description is empty.
            Dim loActive As tcmProjectList = CType(loSession.getProjectList2(False).Payload, tcmProjectList)
            Assert.Equal(1, loActive.Count())
            Assert.Equal("", loActive(1).Description)
            ' A first argument of True brings in the inactive project as well, giving 2.
            Assert.Equal(2, CType(loSession.getProjectList2(True, False).Payload, tcmProjectList).Count())

            ' The status filter keeps only B-2, which carries SCHEDULETASKSREADY, while the same
            ' call without a filter returns both projects.
            Dim loList3 As tcmProjectList2 = CType(loSession.getProjectList3(True, False, "SCHEDULETASKSREADY").Payload, tcmProjectList2)
            Assert.Equal(1, loList3.Count())
            Assert.Equal("B-2", loList3(1).Identification.Number)
            Assert.Equal("SCHEDULETASKSREADY", loList3(1).Status(1).Value)
            Assert.Equal(2, CType(loSession.getProjectList3(True, False).Payload, tcmProjectList2).Count())
        End Using
    End Sub

    <Fact>
    Public Sub ProjectListRules()
        Using loServer As New StandIn(, "projects.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            ' Only the inactive project carries this status.
            Assert.Equal(Empty, loSession.getProjectList3(False, True, "SCHEDULETASKSREADY").ResultType)
            ' A status name the server does not know is an error rather than Empty.
            Assert.Equal(Err, loSession.getProjectList3(False, True, "FOO").ResultType)
        End Using
        ' At version 1.0.30 getProjectList2 works, but getProjectList3 answers the version error
        ' 0001.
        Using loServer As New StandIn("1.0.30", "projects.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            Assert.Equal(OK, loSession.getProjectList2(False).ResultType)
            Dim loResult As tcmResult = loSession.getProjectList3(False)
            Assert.Equal(Err, loResult.ResultType)
            Assert.Equal("0001", loResult.ErrorMessage.Number)
        End Using
        Using loServer As New StandIn()
            ' Without a data file there are no projects, and the list answers Empty.
            Assert.Equal(Empty, loServer.Login().getProjectList().ResultType)
        End Using
    End Sub

    <Fact>
    Public Sub ProjectTagNamesPerAssemblyType()
        Using loServer As New StandIn(, "projects.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            ' Tag names are kept per project and assembly type, and with none set the call answers
            ' Empty.
            Assert.Equal(Empty, loSession.getProjectTagNames("100", "COMPONENT").ResultType)
            Dim loNames As New tcmProjectTagNames()
            loNames.Tag1Name = "Floor"
            loNames.Tag3Name = "Zone"
            Assert.Equal(OK, loSession.addProjectTagNames("100", "COMPONENT", loNames).ResultType)
            Dim loRead As tcmProjectTagNames = CType(loSession.getProjectTagNames("100", "COMPONENT").Payload, tcmProjectTagNames)
            Assert.Equal("Floor", loRead.Tag1Name)
            Assert.Equal("Zone", loRead.Tag3Name)
            ' Unset tag names stay Nothing after the round trip, while descriptions left out of
            ' other lists come back as empty strings.
            Assert.Null(loRead.Tag2Name)
            ' Names set for COMPONENT do not carry over to BUILDINGELEMENT.
            Assert.Equal(Empty, loSession.getProjectTagNames("100", "BUILDINGELEMENT").ResultType)
            Assert.Equal(OK, loSession.deleteProjectTagNames("100", "COMPONENT").ResultType)
            Assert.Equal(Empty, loSession.getProjectTagNames("100", "COMPONENT").ResultType)
            ' An unknown assembly type is an error, not Empty.
            Assert.Equal(Err, loSession.getProjectTagNames("100", "FOO").ResultType)
        End Using
    End Sub

End Class
