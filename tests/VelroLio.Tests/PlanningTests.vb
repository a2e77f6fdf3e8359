Imports Xunit

Public Class PlanningTests

    <Fact>
    Public Sub ScheduleTasksAreCheckedOutChangedStoredAndUnlocked()
        Using loServer As New StandIn(, "planning.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            ' A project added as PL-1 gets tasks from the data file, while one added as PL-2 in
            ' the last test gets none.
            Dim lsProjectID As String = StandIn.AddProject(loSession, "PL-1", Nothing).ID
            Dim loPlanning As tcmConstructionPlanningService1 = loSession.ConstructionPlanningService

            Dim loRead As tcmResult = loPlanning.getScheduleTaskListByLocation(lsProjectID)
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loRead.ResultType)
            Dim loTasks As tcmTaskCompositeList = CType(loRead.Payload, tcmTaskCompositeList)
            ' The task is changed in place inside loTasks, and the whole list is written back
            ' below.
            Dim loTask As tcmTaskInstance = loTasks(1).TaskInstance
            Assert.Equal("T1", loTask.TemplateID)
            Assert.Equal(120.0, loTask.LocationList(1).Quantity.Value)
            loTask.StartDate = "2024-04-01T08:00:00"
            loTask.EndDate = "2024-04-03T17:00:00"
            loTask.LocationList(1).Quantity.Value = 150

            ' The time is taken before the write so the timestamp returned in the payload can be
            ' bounded on both sides.
            Dim ldBefore As Date = Now
            Dim loWrite As tcmResult = loPlanning.setScheduleTaskListByLocation(lsProjectID, loTasks)
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loWrite.ResultType)
            ' The payload is an XML date string that must fall between the times taken before and
            ' after the write.
            Assert.InRange(Xml.XmlConvert.ToDateTime(CStr(loWrite.Payload), Xml.XmlDateTimeSerializationMode.Unspecified), ldBefore, Now)

            ' Reading again returns the stored dates and quantity, and the nested assembly groups
            ' survive the round trip.
            Dim loBack As tcmTaskCompositeList = CType(loPlanning.getScheduleTaskListByLocation(lsProjectID).Payload, tcmTaskCompositeList)
            Assert.Equal("2024-04-01T08:00:00", loBack(1).TaskInstance.StartDate)
            Assert.Equal("2024-04-03T17:00:00", loBack(1).TaskInstance.EndDate)
            Assert.Equal(150.0, loBack(1).TaskInstance.LocationList(1).Quantity.Value)
            Assert.Equal("G1", loBack(1).TaskInstance.LocationList(1).AssemblyList(1).TaskAssemblyTemplate.GroupList(1).Code)

            ' After the read and the write, the project carries a lock held by the login user and
            ' dated with the list's CheckoutDate.
            Dim loLock As tcmScheduleLock = CType(loPlanning.getScheduleLockList().Payload, tcmScheduleLockList)(1)
            Assert.Equal(lsProjectID, loLock.ProjectID)
            Assert.Equal("anna", loLock.CheckoutBy)
            Assert.Equal(loBack.CheckoutDate, loLock.CheckoutDate)
            ' Clearing the project's lock leaves the lock list Empty.
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loPlanning.clearScheduleLock(lsProjectID).ResultType)
            Assert.Equal(tcmResult.tcmResultType.tcmResultEmpty, loPlanning.getScheduleLockList().ResultType)
        End Using
    End Sub

    <Fact>
    Public Sub LibrariesComeFromDataFileForSchedulingOnly()
        Using loServer As New StandIn(, "planning.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsProjectID As String = StandIn.AddProject(loSession, "PL-1", Nothing).ID
            Dim loPlanning As tcmConstructionPlanningService1 = loSession.ConstructionPlanningService
            ' Libraries are read for the SCHEDULING kind, while COSTING answers an error.
            Dim loTemplates As tcmTaskTemplateList = CType(loPlanning.getTaskTemplateLibraryList(lsProjectID, "SCHEDULING").Payload, tcmTaskTemplateList)
            Assert.Equal("SLAB", loTemplates(1).Identification.Code)
            Assert.Equal(2, CType(loPlanning.getScheduleResourceLibraryList(lsProjectID).Payload, tcmResourceList).Count())
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, loPlanning.getTaskTemplateLibraryList(lsProjectID, "COSTING").ResultType)
        End Using
    End Sub

    <Fact>
    Public Sub ServerOlderThan_1_0_35_AnswersVersionErrorAndIsNotCalled()
        Using loServer As New StandIn("1.0.34", "planning.xml")
            Dim loPlanning As tcmConstructionPlanningService1 = loServer.Login().ConstructionPlanningService
            ' The server is stopped after login, so any call that sent a request would fail
            ' another way. Each call answering 0001 shows that the version gate replies without
            ' contacting the server.
            loServer.Server.Stop()
            ' The array literal makes all six calls before the loop checks any result.
            For Each loResult As tcmResult In {loPlanning.getScheduleTaskListByLocation("1"),
                                               loPlanning.setScheduleTaskListByLocation("1", New tcmTaskCompositeList()),
                                               loPlanning.getScheduleLockList(),
                                               loPlanning.clearScheduleLock("1"),
                                               loPlanning.getTaskTemplateLibraryList("1", "SCHEDULING"),
                                               loPlanning.getScheduleResourceLibraryList("1")}
                Assert.Equal("0001", loResult.ErrorMessage.Number)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ProjectWithoutTasksAnswersEmpty()
        Using loServer As New StandIn(, "planning.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsProjectID As String = StandIn.AddProject(loSession, "PL-2", Nothing).ID
            ' A project without tasks answers Empty, not Error.
            Assert.Equal(tcmResult.tcmResultType.tcmResultEmpty, loSession.ConstructionPlanningService.getScheduleTaskListByLocation(lsProjectID).ResultType)
        End Using
    End Sub

End Class
