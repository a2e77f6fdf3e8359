Imports Xunit

Public Class ItemTests

    ''' <summary>
    ''' These are short aliases so that each assertion fits on one line.
    ''' </summary>
    Private Const OK As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultOK
    Private Const Empty As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultEmpty
    Private Const Err As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultError

    ''' <summary>
    ''' The helper checks for OK before casting, so a failed call shows up as a result-type mismatch
    ''' rather than as a failed cast.
    ''' </summary>
    Private Shared Function Items(ByVal voResult As tcmResult) As tcmItemCompositeList
        Assert.Equal(OK, voResult.ResultType)
        Return CType(voResult.Payload, tcmItemCompositeList)
    End Function

    Private Shared Function IDs(ByVal voResult As tcmResult) As String()
        Assert.Equal(OK, voResult.ResultType)
        ' Flattens a template list to its IDs in list order, for comparison with an array literal.
        Return CType(voResult.Payload, tcmItemTemplateList).Cast(Of tcmItemTemplate)().Select(Function(t) t.ID).ToArray()
    End Function

    ''' <summary>
    ''' A session with a calculation holding one building element of class 21.1, and a location F-3
    ''' that holds no items; answers the element's ID.
    ''' </summary>
    Private Shared Function AddWall(ByVal voSession As tcmSession1, ByRef rCalculationID As String) As String
        ' F-3 is added so that tests can query a location that exists but holds no items.
        Dim loLocations As New tcmLocationList()
        loLocations.Add(New tcmLocation())
        loLocations(1).Code = "F-3"
        ' AddProject returns the project, whose ID receives the location list, and fills
        ' rCalculationID for the template call below.
        voSession.addLocationList(StandIn.AddProject(voSession, "I-1", rCalculationID).ID, loLocations)
        Dim loList As New tcmAssemblyTemplateList()
        Dim loWall As New tcmAssemblyTemplate()
        ' The 21.1 classification is the only difference from the bare template in the second
        ' test. That template has no child items while this one has two.
        loWall.ClassificationReference.ReferencedItem = "21.1"
        loList.Add(loWall)
        ' The returned list holds the stored template with its server-assigned ID, read from index
        ' 1.
        Return CType(voSession.QuantityService.addAssemblyTemplateList(rCalculationID, "BUILDINGELEMENT", loList).Payload, tcmAssemblyTemplateList)(1).ID
    End Function

    <Fact>
    Public Sub ItemsComeFromDataFile()
        Using loServer As New StandIn(, "items.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalc As String = Nothing
            Dim lsWall As String = AddWall(loSession, lsCalc)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService

            Dim loTemplates As tcmItemTemplateList = CType(loQS.getItemQuantityTemplateList(lsCalc).Payload, tcmItemTemplateList)
            Assert.Equal(3, loTemplates.Count())
            Assert.Equal("Brick", loTemplates(1).Name)
            Assert.Equal("st", loTemplates(1).QuantityTemplate.UnitCode)
            ' The wall's children are I-1 and I-2, a subset of the calculation's templates, and
            ' both versions of the child-template call must give the same IDs.
            Assert.Equal({"I-1", "I-2"}, IDs(loQS.getChildItemQuantityTemplateList(lsCalc, "BUILDINGELEMENT", lsWall)))
            Assert.Equal({"I-1", "I-2"}, IDs(loQS.getChildItemQuantityTemplateList2(lsCalc, "BUILDINGELEMENT", lsWall)))

            ' The ID comes before the parent type here, the reverse of the child-template calls.
            ' True fills each item's template, while with False, and in the second version, the
            ' template name comes back empty.
            Dim loChildItems As tcmItemCompositeList = Items(loQS.getChildItemQuantityList(lsCalc, lsWall, "BUILDINGELEMENT", True))
            Assert.Equal(2, loChildItems.Count())
            Assert.Equal("Brick", loChildItems(1).ItemTemplate.Name)
            Assert.Equal("I-1", loChildItems(1).ItemInstance.TemplateID)
            Assert.Equal(150.0, loChildItems(1).ItemInstance.Quantity.Value)
            Assert.Equal("", Items(loQS.getChildItemQuantityList(lsCalc, lsWall, "BUILDINGELEMENT", False))(1).ItemTemplate.Name)
            Assert.Equal("", Items(loQS.getChildItemQuantityList2(lsCalc, lsWall, "BUILDINGELEMENT"))(1).ItemTemplate.Name)

            ' Location codes match regardless of case, as f-3 below finds the location added as
            ' F-3.
            Dim loAtL1 As tcmItemCompositeList = Items(loQS.getItemList(lsCalc, "l1"))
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
            Dim lsCalc As String = Nothing
            Dim lsWall As String = AddWall(loSession, lsCalc)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService

            ' An unknown location is an error that names the code, while a known location with no
            ' items is Empty.
            Dim loResult As tcmResult = loQS.getItemList(lsCalc, "L9")
            Assert.Equal(Err, loResult.ResultType)
            Assert.Contains("L9", loResult.ErrorMessage.Description)
            Assert.Equal(Empty, loQS.getItemList(lsCalc, "f-3").ResultType)
            ' An assembly ID that does not exist is an error, and so is the wall's own ID under
            ' the wrong parent type COMPONENT.
            Assert.Equal(Err, loQS.getChildItemQuantityList(lsCalc, "999999", "BUILDINGELEMENT", True).ResultType)
            Assert.Equal(Err, loQS.getChildItemQuantityTemplateList(lsCalc, "COMPONENT", lsWall).ResultType)

            ' This template has no classification reference and is stored the same way as the
            ' wall.
            Dim loList As New tcmAssemblyTemplateList()
            loList.Add(New tcmAssemblyTemplate())
            Dim lsBare As String = CType(loQS.addAssemblyTemplateList(lsCalc, "BUILDINGELEMENT", loList).Payload, tcmAssemblyTemplateList)(1).ID
            ' Because the template exists, both child calls answer Empty rather than Error.
            Assert.Equal(Empty, loQS.getChildItemQuantityTemplateList(lsCalc, "BUILDINGELEMENT", lsBare).ResultType)
            Assert.Equal(Empty, loQS.getChildItemQuantityList(lsCalc, lsBare, "BUILDINGELEMENT", True).ResultType)
        End Using
    End Sub

End Class
