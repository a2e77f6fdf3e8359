Imports Xunit

Public Class CatalogTests

    <Fact>
    Public Sub ProjectCatalogsFromDataFile()
        Using loServer As New StandIn(, "projects.xml")
            Dim loSession As tcmSession1 = loServer.Login()
            ' Lists in a payload are indexed from 1, so with a count of 2 the last unit is at
            ' index 2.
            Dim loUnits As tcmUnitDefinitionList = CType(loSession.getProjectUnits("100").Payload, tcmUnitDefinitionList)
            Assert.Equal(2, loUnits.Count())
            Assert.Equal("m3", loUnits(2).UnitCode)

            ' The Boolean asks for descriptions. With True the first calculation carries its text,
            ' and with False the same entry comes back with an empty Description rather than
            ' Nothing.
            Dim loCalculations As tcmCalculationList = CType(loSession.getProjectCalculationList("100", True).Payload, tcmCalculationList)
            Assert.Equal("First estimate", loCalculations(1).Description)
            Assert.Equal("", CType(loSession.getProjectCalculationList("100", False).Payload, tcmCalculationList)(1).Description)

            Dim loCostGroups As tcmCostGroupList = CType(loSession.QuantityService.getCostGroupList("100").Payload, tcmCostGroupList)
            Assert.Equal(2, loCostGroups.Count())
            Assert.True(loCostGroups(1).Time)
            Assert.Equal(12.5, loCostGroups(1).EmployerExpensePercent)
            ' The second cost-group call reads the same project and must list the same groups,
            ' checked here by the code of the second one.
            Assert.Equal("MAT", CType(loSession.QuantityService.getCostGroupList2("100").Payload, tcmCostGroupList)(2).Code)

            Dim loGroups As tcmGroupList = CType(loSession.QuantityService.getGroupList("100", True).Payload, tcmGroupList)
            Assert.Equal(2, loGroups.Count())
            Assert.Equal("All floors", loGroups(2).Description)
            ' As with calculations, False returns only codes and leaves each Description as an
            ' empty string.
            Dim loCodes As tcmGroupList = CType(loSession.QuantityService.getGroupList("100", False).Payload, tcmGroupList)
            Assert.Equal("U1", loCodes(1).Code)
            Assert.Equal("", loCodes(1).Description)
        End Using
    End Sub

    <Fact>
    Public Sub CatalogsEmptyOrUnknownProject()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsProjectID As String = StandIn.AddProject(loSession, "P-1", Nothing).ID
            ' A known project with nothing to list answers Empty, while an unknown ID such as 999
            ' answers Error, and callers must tell the two apart.
            Assert.Equal(tcmResult.tcmResultType.tcmResultEmpty, loSession.getProjectUnits(lsProjectID).ResultType)
            Assert.Equal(tcmResult.tcmResultType.tcmResultEmpty, loSession.QuantityService.getCostGroupList(lsProjectID).ResultType)
            Assert.Equal(tcmResult.tcmResultType.tcmResultEmpty, loSession.QuantityService.getGroupList(lsProjectID, True).ResultType)
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, loSession.getProjectUnits("999").ResultType)
        End Using
    End Sub

End Class
