Imports Xunit

Public Class ItemTests

    Private Const OK As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultOK
    Private Const Empty As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultEmpty
    Private Const Err As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultError

    Private Shared Function Items(ByVal voResult As tcmResult) As tcmItemCompositeList
        Assert.Equal(OK, voResult.ResultType)
        Return CType(voResult.Payload, tcmItemCompositeList)
    End Function

    Private Shared Function IDs(ByVal voResult As tcmResult) As String()
        Assert.Equal(OK, voResult.ResultType)
        Return CType(voResult.Payload, tcmItemTemplateList).Cast(Of tcmItemTemplate)().Select(Function(t) t.ID).ToArray()
    End Function

    ''' <summary>
    ''' A session with a calculation holding one building element of class 21.1, and a location F-3
    ''' that holds no items; answers the element's ID.
    ''' </summary>
    Private Shared Function AddWall(ByVal voSession As tcmSession1, ByRef rCalculationID As String) As String
        Dim loLocations As New tcmLocationList()
        loLocations.Add(New tcmLocation())
        loLocations(1).Code = "F-3"
        voSession.addLocationList(StandIn.AddProject(voSession, "I-1", rCalculationID).ID, loLocations)
        Dim loList As New tcmAssemblyTemplateList()
        Dim loWall As New tcmAssemblyTemplate()
        loWall.ClassificationReference.ReferencedItem = "21.1"
        loList.Add(loWall)
        Return CType(voSession.QuantityService.addAssemblyTemplateList(rCalculationID, "BUILDINGELEMENT", loList).Payload, tcmAssemblyTemplateList)(1).ID
    End Function

    <Fact>
    Public Sub ItemsComeFromDataFile()
        Using loServer As New StandIn(, "items.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            Dim c As String = Nothing
            Dim lsWall As String = AddWall(loSession, c)
            Dim q As tcmQuantityService1 = loSession.QuantityService

            Dim loTemplates As tcmItemTemplateList = CType(q.getItemQuantityTemplateList(c).Payload, tcmItemTemplateList)
            Assert.Equal(3, loTemplates.Count())
            Assert.Equal("Brick", loTemplates(1).Name)
            Assert.Equal("st", loTemplates(1).QuantityTemplate.UnitCode)
            Assert.Equal({"I-1", "I-2"}, IDs(q.getChildItemQuantityTemplateList(c, "BUILDINGELEMENT", lsWall)))
            Assert.Equal({"I-1", "I-2"}, IDs(q.getChildItemQuantityTemplateList2(c, "BUILDINGELEMENT", lsWall)))

            Dim loChildItems As tcmItemCompositeList = Items(q.getChildItemQuantityList(c, lsWall, "BUILDINGELEMENT", True))
            Assert.Equal(2, loChildItems.Count())
            Assert.Equal("Brick", loChildItems(1).ItemTemplate.Name)
            Assert.Equal("I-1", loChildItems(1).ItemInstance.TemplateID)
            Assert.Equal(150.0, loChildItems(1).ItemInstance.Quantity.Value)
            Assert.Equal("", Items(q.getChildItemQuantityList(c, lsWall, "BUILDINGELEMENT", False))(1).ItemTemplate.Name)
            Assert.Equal("", Items(q.getChildItemQuantityList2(c, lsWall, "BUILDINGELEMENT"))(1).ItemTemplate.Name)

            Dim loAtL1 As tcmItemCompositeList = Items(q.getItemList(c, "l1"))
            Assert.Equal(2, loAtL1.Count())
            Assert.Equal("Brick", loAtL1(1).ItemTemplate.Name)
            Assert.Equal(100.0, loAtL1(1).ItemInstance.Quantity.Value)
            Assert.Equal(2.5, loAtL1(2).ItemInstance.Quantity.Value)
        End Using
    End Sub

    <Fact>
    Public Sub UnknownLocationOrTemplateIsAnErrorAndNoChildItemsIsEmpty()
        Using loServer As New StandIn(, "items.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            Dim c As String = Nothing
            Dim lsWall As String = AddWall(loSession, c)
            Dim q As tcmQuantityService1 = loSession.QuantityService

            Dim loResult As tcmResult = q.getItemList(c, "L9")
            Assert.Equal(Err, loResult.ResultType)
            Assert.Contains("L9", loResult.ErrorMessage.Description)
            Assert.Equal(Empty, q.getItemList(c, "f-3").ResultType)
            Assert.Equal(Err, q.getChildItemQuantityList(c, "999999", "BUILDINGELEMENT", True).ResultType)
            Assert.Equal(Err, q.getChildItemQuantityTemplateList(c, "COMPONENT", lsWall).ResultType)

            Dim loList As New tcmAssemblyTemplateList()
            loList.Add(New tcmAssemblyTemplate())
            Dim lsBare As String = CType(q.addAssemblyTemplateList(c, "BUILDINGELEMENT", loList).Payload, tcmAssemblyTemplateList)(1).ID
            Assert.Equal(Empty, q.getChildItemQuantityTemplateList(c, "BUILDINGELEMENT", lsBare).ResultType)
            Assert.Equal(Empty, q.getChildItemQuantityList(c, lsBare, "BUILDINGELEMENT", True).ResultType)
        End Using
    End Sub

End Class
