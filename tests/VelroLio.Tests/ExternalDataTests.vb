Imports Xunit

Public Class ExternalDataTests

    <Fact>
    Public Sub ExternalDataSetReadAndDeleted()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalculationID As String = Nothing
            ' AddProject fills lsCalculationID, through its last argument, with the new project's
            ' calculation.
            StandIn.AddProject(loSession, "P-1", lsCalculationID)
            ' The arguments are calculation, parent type, parent ID, source, name and data, and
            ' the payload holds only the name.
            Dim loName As tcmExternalDataName = CType(loSession.setExternalData(lsCalculationID, "BuildingElement", "7", "CAD", "Layer", "walls").Payload, tcmExternalDataName)
            Assert.Equal("Layer", loName.Name)

            ' The parent type was set as BuildingElement and is read as BUILDINGELEMENT, so it
            ' matches regardless of case.
            Dim loData As tcmExternalData = CType(loSession.getExternalData(lsCalculationID, "BUILDINGELEMENT", "7", "Layer").Payload, tcmExternalData)
            ' The user field holds the login user, filled in by the server because the call never
            ' passes it.
            Assert.Equal("CAD anna Layer walls", loData.Source & " " & loData.User & " " & loData.Name & " " & loData.Data)
            Assert.NotEqual("", loData.CreationTime)

            ' Deleting answers the name of the removed entry. Afterwards the parent's list answers
            ' Empty, not Error.
            loName = CType(loSession.deleteExternalData(lsCalculationID, "BUILDINGELEMENT", "7", "Layer").Payload, tcmExternalDataName)
            Assert.Equal("Layer", loName.Name)
            Assert.Equal(tcmResult.tcmResultType.tcmResultEmpty, loSession.getExternalDataList(lsCalculationID, "BUILDINGELEMENT", "7", True).ResultType)
        End Using
    End Sub

    <Fact>
    Public Sub ExternalDataListHasDataOnlyWhenAsked()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalculationID As String = Nothing
            StandIn.AddProject(loSession, "P-1", lsCalculationID)
            loSession.setExternalData(lsCalculationID, "COMPONENT", "9", "CAD", "A", "one")
            loSession.setExternalData(lsCalculationID, "COMPONENT", "9", "CAD", "B", "two")
            ' Entry C belongs to parent 10 and must not appear in the list for parent 9.
            loSession.setExternalData(lsCalculationID, "COMPONENT", "10", "CAD", "C", "three")

            ' With False only names come back and Data is empty, so each name joined with its Data
            ' is just the name.
            Dim loList As tcmExternalDataList = CType(loSession.getExternalDataList(lsCalculationID, "COMPONENT", "9", False).Payload, tcmExternalDataList)
            Assert.Equal({"A", "B"}, loList.Cast(Of tcmExternalData).Select(Function(d) d.Name & d.Data))
            loList = CType(loSession.getExternalDataList(lsCalculationID, "COMPONENT", "9", True).Payload, tcmExternalDataList)
            Assert.Equal({"Aone", "Btwo"}, loList.Cast(Of tcmExternalData).Select(Function(d) d.Name & d.Data))
        End Using
    End Sub

    <Fact>
    Public Sub UnknownParentTypeOrEntryAnswersError()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalculationID As String = Nothing
            StandIn.AddProject(loSession, "P-1", lsCalculationID)
            ' WALL is not a known parent type, and the error description names it.
            Dim loResult As tcmResult = loSession.setExternalData(lsCalculationID, "WALL", "7", "CAD", "Layer", "walls")
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, loResult.ResultType)
            Assert.Contains("WALL", loResult.ErrorMessage.Description)

            ' A known parent type with an unknown name is an error rather than Empty, unlike the
            ' list call, which answers Empty when nothing is there.
            loResult = loSession.getExternalData(lsCalculationID, "PROJECT", "7", "Missing")
            Assert.Equal(tcmResult.tcmResultType.tcmResultError, loResult.ResultType)
            Assert.Contains("Missing does not exist", loResult.ErrorMessage.Description)
        End Using
    End Sub

End Class
