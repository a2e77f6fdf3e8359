Imports Xunit

''' <summary>
''' Writes and reads assembly templates through the quantity service, in a new project's calculation
''' or in calculation "61" from a data file. Also checks that gated calls fail on an older server.
''' </summary>
Public Class TemplateTests

    Private Const OK As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultOK
    Private Const Empty As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultEmpty
    Private Const Err As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultError

    ''' <summary>
    ''' An empty ID makes a set add the template, while a stored ID makes it update that template.
    ''' vClass goes into the classification reference.
    ''' </summary>
    Friend Shared Function Tmpl(ByVal vTemporaryID As String, ByVal vDescription As String, Optional ByVal vID As String = "", Optional ByVal vClass As String = Nothing) As tcmAssemblyTemplate
        Dim loTemplate As New tcmAssemblyTemplate()
        loTemplate.TemporaryID = vTemporaryID
        loTemplate.Description = vDescription
        loTemplate.ID = vID
        loTemplate.ClassificationReference.ReferencedItem = vClass
        Return loTemplate
    End Function

    Friend Shared Function ListOf(ParamArray vaTemplates() As tcmAssemblyTemplate) As tcmAssemblyTemplateList
        Dim loList As New tcmAssemblyTemplateList()
        For Each loTemplate As tcmAssemblyTemplate In vaTemplates
            loList.Add(loTemplate)
        Next
        Return loList
    End Function

    ''' <summary>
    ''' Asserts OK before the cast, so a failing call fails here on its result type rather than
    ''' later on a missing payload.
    ''' </summary>
    Friend Shared Function Payload(ByVal voResult As tcmResult) As tcmAssemblyTemplateList
        Assert.Equal(OK, voResult.ResultType)
        Return CType(voResult.Payload, tcmAssemblyTemplateList)
    End Function

    Private Shared Function Descriptions(ByVal voList As tcmAssemblyTemplateList) As String()
        Return voList.Cast(Of tcmAssemblyTemplate)().Select(Function(t) t.Description).ToArray()
    End Function

    <Fact>
    Public Sub WriteTemplates()
        Using loServer As New StandIn(, "quantities.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalc As String = Nothing
            StandIn.AddProject(loSession, "T-1", lsCalc)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService

            ' The answer lists the templates in the order sent and echoes each TemporaryID so
            ' callers can pair them. It also gives each template a new ID and the type of the
            ' call.
            Dim loAdded As tcmAssemblyTemplateList = Payload(loQS.addAssemblyTemplateList(lsCalc, "BUILDINGELEMENT", ListOf(Tmpl("a", "Wall"), Tmpl("b", "Floor"))))
            Assert.Equal("b", loAdded(2).TemporaryID)
            Assert.NotEqual(loAdded(1).ID, loAdded(2).ID)
            Assert.Equal("BUILDINGELEMENT", loAdded(1).AssemblyType)
            Assert.Equal("c", Payload(loQS.addAssemblyTemplateList2(lsCalc, "COMPONENT", ListOf(Tmpl("c", "Brick"))))(1).TemporaryID)

            Dim lsWall As String = loAdded(1).ID
            ' Wall is matched by its ID and renamed, Roof has no ID and is added, and Floor, not
            ' sent, is kept. So the read lists Wall 2, Floor, Roof.
            Dim loSet As tcmAssemblyTemplateList = Payload(loQS.setAssemblyTemplateList(lsCalc, "BUILDINGELEMENT", ListOf(Tmpl("a", "Wall 2", lsWall), Tmpl("d", "Roof"))))
            Assert.Equal(lsWall, loSet(1).ID)
            Assert.Equal({"Wall 2", "Floor", "Roof"}, Descriptions(Payload(loQS.getAssemblyQuantityTemplateList(lsCalc, "BUILDINGELEMENT", True))))

            Dim loChild As tcmAssemblyTemplateList = Payload(loQS.addChildAssemblyTemplateList(lsCalc, "BUILDINGELEMENT", lsWall, ListOf(Tmpl("e", "Stud"))))
            ' Children follow the same rule under their parent: Stud is renamed by its ID, and
            ' Plate is added.
            Dim loChildSet As tcmAssemblyTemplateList = Payload(loQS.setChildAssemblyTemplateList(lsCalc, "BUILDINGELEMENT", lsWall, ListOf(Tmpl("e", "Stud 2", loChild(1).ID), Tmpl("f", "Plate"))))
            Assert.Equal(loChild(1).ID, loChildSet(1).ID)
            Assert.Equal({"Stud 2", "Plate"}, Descriptions(Payload(loQS.getChildAssemblyQuantityTemplateList(lsCalc, "BUILDINGELEMENT", lsWall, True))))

            ' Deleting by type removes only that type, so the Brick component stays.
            Assert.Equal(OK, loQS.deleteAssemblyTemplates(lsCalc, "BUILDINGELEMENT").ResultType)
            Assert.Equal(Empty, loQS.getAssemblyQuantityTemplateList(lsCalc, "BUILDINGELEMENT", True).ResultType)
            Assert.Equal({"Brick"}, Descriptions(Payload(loQS.getAssemblyQuantityTemplateList(lsCalc, "COMPONENT", True))))

            ' A stored template's groups and its cost items' groups go back with it.
            Dim loSlab As tcmAssemblyTemplate = Payload(loQS.getAssemblyQuantityTemplateList("61", "COMPONENT", True))(3)
            Assert.Equal(OK, loQS.setAssemblyTemplateList("61", "COMPONENT", ListOf(loSlab)).ResultType)
            loSlab = Payload(loQS.getAssemblyQuantityTemplateList("61", "COMPONENT", True))(3)
            Assert.Equal("G1", loSlab.GroupList(1).Code)
            Assert.Equal("G2", loSlab.ComplexCostTemplate.ComplexCostItemTemplateList.Item(1).GroupList(1).Code)
        End Using
    End Sub

    <Fact>
    Public Sub ReadTemplatesWithAndWithoutDescription()
        Using loServer As New StandIn(, "items.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalc As String = Nothing
            StandIn.AddProject(loSession, "T-2", lsCalc)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService
            ' Wall gets classification 21.1 and one child, Stud.
            Dim lsWall As String = Payload(loQS.addAssemblyTemplateList(lsCalc, "BUILDINGELEMENT", ListOf(Tmpl("a", "Wall", , "21.1"))))(1).ID
            loQS.addChildAssemblyTemplateList(lsCalc, "BUILDINGELEMENT", lsWall, ListOf(Tmpl("b", "Stud")))

            ' Four readers of top-level templates, the last through iLinkService, each run with
            ' descriptions on and then off.
            For Each loRead As Func(Of Boolean, tcmResult) In {Function(d) loQS.getAssemblyQuantityTemplateList(lsCalc, "BUILDINGELEMENT", d),
                                                               Function(d) loQS.getAssemblyQuantityTemplateList2(lsCalc, "BUILDINGELEMENT", d),
                                                               Function(d) loQS.getAssemblyQuantityTemplateList3(lsCalc, "BUILDINGELEMENT", d),
                                                               Function(d) loSession.iLinkService.getAssemblyQuantityTemplateList(lsCalc, "BUILDINGELEMENT", d)}
                Dim loWall As tcmAssemblyTemplate = Payload(loRead(True))(1)
                Assert.Equal("Wall", loWall.Description)
                ' Wall reports both child assemblies and child items, while Stud below reports
                ' neither.
                Assert.True(loWall.HasChildAssemblies)
                Assert.True(loWall.HasChildItems)
                ' With the flag False, the description comes back empty.
                Assert.Equal("", Payload(loRead(False))(1).Description)
            Next
            For Each loRead As Func(Of Boolean, tcmResult) In {Function(d) loQS.getChildAssemblyQuantityTemplateList(lsCalc, "BUILDINGELEMENT", lsWall, d),
                                                               Function(d) loQS.getChildAssemblyQuantityTemplateList2(lsCalc, "BUILDINGELEMENT", lsWall, d)}
                Dim loStud As tcmAssemblyTemplate = Payload(loRead(True))(1)
                Assert.Equal("Stud", loStud.Description)
                Assert.False(loStud.HasChildAssemblies)
                Assert.False(loStud.HasChildItems)
                Assert.Equal("", Payload(loRead(False))(1).Description)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub UnknownCalculationOrParentIsAnError()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalc As String = Nothing
            StandIn.AddProject(loSession, "T-3", lsCalc)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService
            Dim lsComponent As String = Payload(loQS.addAssemblyTemplateList(lsCalc, "COMPONENT", ListOf(Tmpl("a", "Brick"))))(1).ID

            ' An unknown calculation is an error.
            Assert.Equal(Err, loQS.addAssemblyTemplateList("999999", "COMPONENT", ListOf(Tmpl("a", "Brick"))).ResultType)
            ' Naming a COMPONENT as the BUILDINGELEMENT parent fails, and the message names that
            ' template's ID.
            Dim loResult As tcmResult = loQS.addChildAssemblyTemplateList(lsCalc, "BUILDINGELEMENT", lsComponent, ListOf(Tmpl("b", "Stud")))
            Assert.Equal(Err, loResult.ResultType)
            Assert.Contains(lsComponent, loResult.ErrorMessage.Description)
            ' Reading the children of an unknown parent is an error, not Empty.
            Assert.Equal(Err, loQS.getChildAssemblyQuantityTemplateList(lsCalc, "BUILDINGELEMENT", "999999", True).ResultType)
        End Using
    End Sub

    <Fact>
    Public Sub GatedCallsOnOlderServerSendNothing()
        ' The server reports version 1.0.18, on which the calls below are gated.
        Using loServer As New StandIn("1.0.18", "items.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalc As String = Nothing
            StandIn.AddProject(loSession, "T-4", lsCalc)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService
            ' addAssemblyTemplateList is not gated and still works on this version.
            Dim lsWall As String = Payload(loQS.addAssemblyTemplateList(lsCalc, "BUILDINGELEMENT", ListOf(Tmpl("a", "Wall", , "21.1"))))(1).ID
            ' A call that reached the server would meet the expired session and log in again.
            loServer.Server.ExpireSessions()

            ' The array is built before the loop, so every call is made before any assert. Each
            ' answers error 0001.
            For Each loResult As tcmResult In {loQS.addAssemblyTemplateList2(lsCalc, "COMPONENT", ListOf(Tmpl("b", "Brick"))),
                                               loQS.setAssemblyTemplateList(lsCalc, "BUILDINGELEMENT", ListOf(Tmpl("a", "Wall 2", lsWall))),
                                               loQS.deleteAssemblyTemplates(lsCalc, "BUILDINGELEMENT"),
                                               loQS.setChildAssemblyTemplateList(lsCalc, "BUILDINGELEMENT", lsWall, ListOf(Tmpl("c", "Stud"))),
                                               loQS.getAssemblyQuantityTemplateList2(lsCalc, "BUILDINGELEMENT", True),
                                               loQS.getAssemblyQuantityTemplateList3(lsCalc, "BUILDINGELEMENT", True),
                                               loQS.getChildAssemblyQuantityTemplateList2(lsCalc, "BUILDINGELEMENT", lsWall, True),
                                               loQS.getChildItemQuantityTemplateList2(lsCalc, "BUILDINGELEMENT", lsWall),
                                               loQS.getChildItemQuantityList2(lsCalc, lsWall, "BUILDINGELEMENT")}
                Assert.Equal(Err, loResult.ResultType)
                Assert.Equal("0001", loResult.ErrorMessage.Number)
            Next
            ' No session was opened again, so none of the calls reached the server.
            Assert.Equal(0, loServer.Server.OpenSessions)
            ' This ungated read reaches the server. It shows Wall kept its name, and the next line
            ' shows no Brick was added.
            Assert.Equal({"Wall"}, Descriptions(Payload(loQS.getAssemblyQuantityTemplateList(lsCalc, "BUILDINGELEMENT", True))))
            Assert.Equal(Empty, loQS.getAssemblyQuantityTemplateList(lsCalc, "COMPONENT", True).ResultType)
        End Using
    End Sub

End Class
