Imports Xunit

Public Class LocationTests

    ''' <summary>
    ''' Builds a location from a code and a description, and every other field keeps its default.
    ''' </summary>
    Private Shared Function NewLocation(ByVal vCode As String, ByVal vDescription As String) As tcmLocation
        Dim loLocation As New tcmLocation()
        loLocation.Code = vCode
        loLocation.Description = vDescription
        Return loLocation
    End Function

    <Fact>
    Public Sub LocationsAddedReadBackAndDeleted()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsProjectID As String = StandIn.AddProject(loSession, "P-1", Nothing).ID
            Dim loList As New tcmLocationList()
            loList.Add(NewLocation("A1", "Ground floor"))
            loList.Add(NewLocation("A2", "First floor"))
            ' The list is added to the project, not to a calculation.
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loSession.addLocationList(lsProjectID, loList).ResultType)

            Dim loRead As tcmLocationList = CType(loSession.getLocationList2(lsProjectID).Payload, tcmLocationList)
            ' The locations are read back in the order they were added.
            Assert.Equal({"A1 Ground floor", "A2 First floor"}, loRead.Cast(Of tcmLocation).Select(Function(l) l.Code & " " & l.Description))

            ' deleteLocations takes only the project ID and removes all of its locations, so the
            ' next read answers Empty.
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loSession.deleteLocations(lsProjectID).ResultType)
            Assert.Equal(tcmResult.tcmResultType.tcmResultEmpty, loSession.getLocationList2(lsProjectID).ResultType)
        End Using
    End Sub

    <Fact>
    Public Sub LocationListHasDescriptionsOnlyWhenAsked()
        ' The data file supplies project 501 with four locations, L1 to L3 and R1.
        Using loServer As New StandIn(DataFile:="locations.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            ' This form takes a Boolean: False returns codes only with empty descriptions, and
            ' True adds descriptions and Order.
            Dim loCodes As tcmLocationList = CType(loSession.QuantityService.getLocationList("501", False).Payload, tcmLocationList)
            Assert.Equal({"L1", "L2", "L3", "R1"}, loCodes.Cast(Of tcmLocation).Select(Function(l) l.Code))
            Assert.Equal("", loCodes(1).Description)
            Dim loFull As tcmLocationList = CType(loSession.QuantityService.getLocationList("501", True).Payload, tcmLocationList)
            Assert.Equal("Level 1 east", loFull(1).Description)
            ' The fourth location's Order is 4, the same as its place in the list.
            Assert.Equal(4, loFull(4).Order)
        End Using
    End Sub

    <Fact>
    Public Sub SpaceListGroupsLocationsBySpace()
        Using loServer As New StandIn(DataFile:="locations.xml")
            ' Spaces come from the same data file, each with its own location list drawn from the
            ' project's locations.
            Dim loSpaces As tcmSpaceList = CType(loServer.Login().getSpaceList("501").Payload, tcmSpaceList)
            Assert.Equal(2, loSpaces.Count())
            Assert.Equal("S1 Office Work", loSpaces(1).Code & " " & loSpaces(1).Name & " " & loSpaces(1).Group)
            Assert.Equal({"L1", "L2"}, loSpaces(1).LocationList.Cast(Of tcmLocation).Select(Function(l) l.Code))
            Assert.Equal("Level 2", loSpaces(2).LocationList(1).Description)
        End Using
    End Sub

    <Fact>
    Public Sub LocationCallsNeedTheirServerVersion()
        Using loServer As New StandIn("1.0.40", "locations.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            Assert.Equal(tcmResult.tcmResultType.tcmResultOK, loSession.getLocationList2("501").ResultType)
            Dim loResult As tcmResult = loSession.getSpaceList("501")
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, loResult.ResultType)
            Assert.Equal("0001", loResult.ErrorMessage.Number)
        End Using
    End Sub

End Class
