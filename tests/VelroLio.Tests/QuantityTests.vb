Imports Xunit

Public Class QuantityTests

    ''' <summary>
    ''' These are short names for the three result types, so each assertion fits on one line. Empty
    ''' is what the writes here answer when they hand nothing back, and what reads answer when
    ''' nothing is stored.
    ''' </summary>
    Private Const OK As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultOK
    Private Const Empty As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultEmpty
    Private Const Err As tcmResult.tcmResultType = tcmResult.tcmResultType.tcmResultError

    ''' <summary>Adds templates (or child templates under vParentID) and answers their server IDs.</summary>
    Private Shared Function AddTemplates(ByVal voSession As tcmSession1, ByVal vCalculationID As String, ByVal vType As String, ByVal vCount As Integer, Optional ByVal vParentID As String = Nothing) As List(Of String)
        ' Templates get temporary IDs T1 to Tn and descriptions such as "COMPONENT 1", which
        ' ReadQuantities checks. The result type is not checked, so the helper relies on the add
        ' answering its template list as payload.
        Dim loList As New tcmAssemblyTemplateList()
        For i As Integer = 1 To vCount
            Dim loTemplate As New tcmAssemblyTemplate()
            loTemplate.TemporaryID = "T" & i
            loTemplate.AssemblyType = vType
            loTemplate.Description = vType & " " & i
            loList.Add(loTemplate)
        Next
        Dim loResult As tcmResult
        ' Without a parent the templates go in at top level under vType. With one, the parent type
        ' is fixed to BUILDINGELEMENT, so vParentID must name such a template, and vType only sets
        ' each child's AssemblyType.
        If vParentID Is Nothing Then
            loResult = voSession.QuantityService.addAssemblyTemplateList(vCalculationID, vType, loList)
        Else
            loResult = voSession.QuantityService.addChildAssemblyTemplateList(vCalculationID, "BUILDINGELEMENT", vParentID, loList)
        End If
        ' IDs come back in the payload's order, which follows the order sent, so index 0 is the
        ' template from T1 and index 1 the one from T2.
        Return CType(loResult.Payload, tcmAssemblyTemplateList).Cast(Of tcmAssemblyTemplate)().Select(Function(t) t.ID).ToList()
    End Function

    ''' <summary>
    ''' Registers the codes as project locations, described as "Floor " plus the code, and fails the
    ''' test unless the server answers OK. Later quantities name these codes without regard to case,
    ''' as the lowercase "b2" and "a1" in the tests show.
    ''' </summary>
    Private Shared Sub AddLocations(ByVal voSession As tcmSession1, ByVal vProjectID As String, ByVal ParamArray vCodes() As String)
        Dim loList As New tcmLocationList()
        For Each lsCode As String In vCodes
            Dim loLocation As New tcmLocation()
            loLocation.Code = lsCode
            loLocation.Description = "Floor " & lsCode
            loList.Add(loLocation)
        Next
        Assert.Equal(OK, voSession.addLocationList(vProjectID, loList).ResultType)
    End Sub

    ''' <summary>An instance with a total quantity and, as "CODE=value", quantities per location.</summary>
    Private Shared Function Inst(ByVal vTemplateID As String, ByVal vValue As Double, ByVal ParamArray vLocations() As String) As tcmAssemblyInstance
        Dim loInstance As New tcmAssemblyInstance()
        loInstance.TemplateID = vTemplateID
        ' Quantity is assumed to exist with the instance, so only its Value is set. Instances that
        ' carry quantities by location pass 0 here.
        loInstance.Quantity.Value = vValue
        For Each lsPair As String In vLocations
            Dim loLocation As New tcmLocation()
            ' Each pair must contain "=": "A1=2" gives code A1 and value 2, while a bare "A1"
            ' leaves no element 1 and throws.
            loLocation.Code = lsPair.Split("="c)(0)
            loLocation.Quantity.Value = CDbl(lsPair.Split("="c)(1))
            loInstance.LocationList.Add(loLocation)
        Next
        Return loInstance
    End Function

    ''' <summary>
    ''' Wraps the instances, in argument order, in the list type the service calls take.
    ''' </summary>
    Private Shared Function List(ByVal ParamArray vInstances() As tcmAssemblyInstance) As tcmAssemblyInstanceList
        Dim loList As New tcmAssemblyInstanceList()
        For Each loInstance As tcmAssemblyInstance In vInstances
            loList.Add(loInstance)
        Next
        Return loList
    End Function

    ''' <summary>The instance of a template in a composite list.</summary>
    Private Shared Function Find(ByVal voResult As tcmResult, ByVal vTemplateID As String) As tcmAssemblyInstance
        ' First throws when no composite holds the template, so a missing template fails the test
        ' with an exception rather than an assertion.
        Return CType(voResult.Payload, tcmAssemblyCompositeList).Cast(Of tcmAssemblyComposite)().First(Function(c) c.AssemblyTemplate.ID = vTemplateID).AssemblyInstance
    End Function

    ''' <summary>"CODE=value" for each location of a list.</summary>
    Private Shared Function Codes(ByVal voLocations As tcmLocationList) As String
        ' Doubles print without a trailing .0, so A1 with 2 and B2 with 3 give "A1=2 B2=3", the
        ' form the asserts compare against. An empty list gives an empty string.
        Return String.Join(" ", voLocations.Cast(Of tcmLocation)().Select(Function(l) l.Code & "=" & l.Quantity.Value))
    End Function

    ''' <summary>"value" for each instance of a list, or "CODE=value" for each of its locations.</summary>
    Private Shared Function Values(ByVal voList As tcmAssemblyInstanceList) As String
        ' An instance without locations prints its total and any other prints its locations, so
        ' templates 7 and 99 after the add read "8 1".
        Return String.Join(" ", voList.Cast(Of tcmAssemblyInstance)().Select(Function(i) If(i.LocationList.Count() = 0, CStr(i.Quantity.Value), Codes(i.LocationList))))
    End Function

    <Fact>
    Public Sub SetReplacesQuantityPerTemplateAndLocation()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalc As String = Nothing
            Dim loProject As tcmProject2 = StandIn.AddProject(loSession, "Q-1", lsCalc)
            AddLocations(loSession, loProject.ID, "A1", "B2")
            ' laIDs(0) takes plain totals and laIDs(1) takes quantities by location.
            Dim laIDs As List(Of String) = AddTemplates(loSession, lsCalc, "COMPONENT", 2)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService

            ' Template 0's total is set three times: without a source, from CAD and from Site.
            ' Each set answers Empty, and the read below sees 5, the last one, not 3 + 4 + 5 = 12,
            ' so a set replaces what other sources stored.
            Assert.Equal(Empty, loQS.setAssemblyQuantityList(lsCalc, "COMPONENT", List(Inst(laIDs(0), 3))).ResultType)
            Assert.Equal(Empty, loQS.setAssemblyQuantityList2(lsCalc, "CAD", "COMPONENT", List(Inst(laIDs(0), 4))).ResultType)
            Assert.Equal(Empty, loQS.setAssemblyQuantityList2(lsCalc, "Site", "COMPONENT", List(Inst(laIDs(0), 5))).ResultType)
            ' Template 1 gets A1=2 and B2=6 from CAD, then b2=1 from Site with the flag True.
            ' Afterwards only B2=1 is read, so CAD's A1 is gone too, and the lowercase code comes
            ' back as B2.
            Assert.Equal(Empty, loQS.setAssemblyQuantityListByLocation(lsCalc, "CAD", "COMPONENT", False, List(Inst(laIDs(1), 0, "A1=2", "B2=6"))).ResultType)
            Assert.Equal(Empty, loQS.setAssemblyQuantityListByLocation(lsCalc, "Site", "COMPONENT", True, List(Inst(laIDs(1), 0, "b2=1"))).ResultType)

            Dim loRead As tcmResult = loQS.getAssemblyQuantityListByLocation(lsCalc, "COMPONENT", False)
            Assert.Equal(5.0, Find(loRead, laIDs(0)).Quantity.Value)
            Assert.Equal("B2=1", Codes(Find(loRead, laIDs(1)).LocationList))
        End Using
    End Sub

    <Fact>
    Public Sub AddQuantitiesOntoCurrentOnes()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalc As String = Nothing
            StandIn.AddProject(loSession, "Q-2", lsCalc)
            Dim lsComponent As String = AddTemplates(loSession, lsCalc, "COMPONENT", 1)(0)
            ' A BUILDINGELEMENT with one COMPONENT child, so sums can be checked at both levels.
            Dim lsElement As String = AddTemplates(loSession, lsCalc, "BUILDINGELEMENT", 1)(0)
            Dim lsChild As String = AddTemplates(loSession, lsCalc, "COMPONENT", 1, lsElement)(0)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService
            Dim loElement As tcmAssemblyInstance = Inst(lsElement, 1)
            ' The child travels inside the parent instance's own list, which is how a write
            ' reaches child quantities.
            loElement.AssemblyInstanceList.Add(Inst(lsChild, 2))
            loQS.setAssemblyQuantityList2(lsCalc, "CAD", "COMPONENT", List(Inst(lsComponent, 3)))
            loQS.setAssemblyQuantityList2(lsCalc, "CAD", "BUILDINGELEMENT", List(loElement))

            ' Adding 5 from Manual onto the 3 from CAD makes the template read 8 below: unlike a
            ' set, an add sums across sources.
            Assert.Equal(Empty, loQS.addAssemblyQuantityList(lsCalc, "Manual", "COMPONENT", List(Inst(lsComponent, 5))).ResultType)
            loElement = Inst(lsElement, 10)
            loElement.AssemblyType = "BUILDINGELEMENT"
            ' Element 10 with child 20, added onto element 1 with child 2, gives 11 and 22 below.
            loElement.AssemblyInstanceList.Add(Inst(lsChild, 20))
            Assert.Equal(Empty, loQS.addAssemblyQuantityList(lsCalc, "Manual", "BUILDINGELEMENT", List(loElement)).ResultType)

            Assert.Equal(8.0, Find(loQS.getAssemblyQuantityList(lsCalc, "COMPONENT", False), lsComponent).Quantity.Value)
            Assert.Equal(11.0, Find(loQS.getAssemblyQuantityList(lsCalc, "BUILDINGELEMENT", False), lsElement).Quantity.Value)
            Assert.Equal(22.0, Find(loQS.getChildAssemblyQuantityList(lsCalc, "BUILDINGELEMENT", lsElement, False), lsChild).Quantity.Value)
        End Using
    End Sub

    <Fact>
    Public Sub AddQuantitiesByLocationOntoCurrentOnes()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalc As String = Nothing
            Dim loProject As tcmProject2 = StandIn.AddProject(loSession, "Q-3", lsCalc)
            AddLocations(loSession, loProject.ID, "A1", "B2")
            Dim lsID As String = AddTemplates(loSession, lsCalc, "COMPONENT", 1)(0)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService
            loQS.setAssemblyQuantityListByLocation(lsCalc, "CAD", "COMPONENT", False, List(Inst(lsID, 0, "A1=4", "B2=7")))

            ' Adding a1=2 from Manual onto CAD's A1=4 and B2=7 touches only A1, giving 4 + 2 = 6
            ' while B2 keeps 7. getAssemblyInstanceList answers these locations as a
            ' tcmLocationList.
            Assert.Equal(Empty, loQS.addAssemblyQuantityListByLocation(lsCalc, "Manual", "COMPONENT", List(Inst(lsID, 0, "a1=2"))).ResultType)

            Assert.Equal("A1=6 B2=7", Codes(CType(loQS.getAssemblyInstanceList(lsCalc, lsID, "COMPONENT").Payload, tcmLocationList)))
        End Using
    End Sub

    <Fact>
    Public Sub ReadQuantities()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalc As String = Nothing
            Dim loProject As tcmProject2 = StandIn.AddProject(loSession, "Q-4", lsCalc)
            AddLocations(loSession, loProject.ID, "A1", "B2")
            Dim lsComponent As String = AddTemplates(loSession, lsCalc, "COMPONENT", 1)(0)
            Dim lsElement As String = AddTemplates(loSession, lsCalc, "BUILDINGELEMENT", 1)(0)
            Dim lsChild As String = AddTemplates(loSession, lsCalc, "COMPONENT", 1, lsElement)(0)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService
            ' The component gets a plain total of 4 and, from CAD, A1=2 and B2=3.
            loQS.setAssemblyQuantityList(lsCalc, "COMPONENT", List(Inst(lsComponent, 4)))
            loQS.setAssemblyQuantityListByLocation(lsCalc, "CAD", "COMPONENT", False, List(Inst(lsComponent, 0, "A1=2", "B2=3")))
            Dim loElement As tcmAssemblyInstance = Inst(lsElement, 1)
            loElement.AssemblyInstanceList.Add(Inst(lsChild, 6))
            loQS.setAssemblyQuantityList(lsCalc, "BUILDINGELEMENT", List(loElement))

            ' Totals fold both together, 4 + 2 + 3 = 9, and carry no locations. The 9 also shows
            ' that item 1 is the top-level template, since the child shares the description
            ' "COMPONENT 1" but holds 6. The array is built first, so both reads run before any
            ' assert.
            For Each loTotals As tcmResult In {loQS.getAssemblyQuantityList(lsCalc, "COMPONENT", True), loQS.getAssemblyQuantityList2(lsCalc, "COMPONENT", True)}
                Dim loComposite As tcmAssemblyComposite = CType(loTotals.Payload, tcmAssemblyCompositeList)(1)
                Assert.Equal("COMPONENT 1", loComposite.AssemblyTemplate.Description)
                Assert.Equal(9.0, loComposite.AssemblyInstance.Quantity.Value)
                Assert.Equal(0, loComposite.AssemblyInstance.LocationList.Count())
            Next
            ' Reads by location answer only the stored location quantities, without the plain 4.
            For Each loByLocation As tcmResult In {loQS.getAssemblyQuantityListByLocation(lsCalc, "COMPONENT", False), loQS.getAssemblyQuantityListByLocation2(lsCalc, "COMPONENT", False), loQS.getAssemblyQuantityListByLocation3(lsCalc, "COMPONENT", False)}
                Assert.Equal("A1=2 B2=3", Codes(Find(loByLocation, lsComponent).LocationList))
            Next
            ' Even without descriptions, the element's instance carries its child as item 1 of its
            ' list.
            Dim loWithChildren As tcmAssemblyInstance = Find(loQS.getAssemblyQuantityList(lsCalc, "BUILDINGELEMENT", False), lsElement)
            Assert.Equal(6.0, loWithChildren.AssemblyInstanceList(1).Quantity.Value)
            For Each loChildren As tcmResult In {loQS.getChildAssemblyQuantityList(lsCalc, "BUILDINGELEMENT", lsElement, True), loQS.getChildAssemblyQuantityList2(lsCalc, "BUILDINGELEMENT", lsElement, True)}
                Assert.Equal(6.0, Find(loChildren, lsChild).Quantity.Value)
            Next
            Assert.Equal(9.0, CType(loQS.getAssemblyInstance(lsCalc, lsComponent, "COMPONENT").Payload, tcmAssemblyInstance).Quantity.Value)
            ' Asking for the component under the wrong assembly type is an error, not an empty
            ' answer.
            Assert.Equal(Err, loQS.getAssemblyInstance(lsCalc, lsComponent, "BUILDINGELEMENT").ResultType)
            ' A child is addressed through its parent's ID and type.
            Assert.Equal(6.0, CType(loQS.getAssemblyInstance(lsCalc, lsChild, "COMPONENT", lsElement, "BUILDINGELEMENT").Payload, tcmAssemblyInstance).Quantity.Value)
            Assert.Equal("A1=2 B2=3", Codes(CType(loQS.getAssemblyInstanceList(lsCalc, lsComponent, "COMPONENT").Payload, tcmLocationList)))
        End Using
    End Sub

    <Fact>
    Public Sub SourcesClearAndDelete()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalc As String = Nothing
            Dim loProject As tcmProject2 = StandIn.AddProject(loSession, "Q-5", lsCalc)
            AddLocations(loSession, loProject.ID, "A1", "B2", "C3", "D4")
            Dim lsID As String = AddTemplates(loSession, lsCalc, "COMPONENT", 1)(0)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService
            ' The total across sources starts at 1 + 10 + 100 + 1000 = 1111. Manual's D4=1000
            ' replaces CAD-1's D4=5, and with the flag False, CAD-1's A1 and B2 survive CAD-2's
            ' write to C3.
            loQS.setAssemblyQuantityListByLocation(lsCalc, "CAD-1", "COMPONENT", False, List(Inst(lsID, 0, "A1=1", "B2=10", "D4=5")))
            loQS.setAssemblyQuantityListByLocation(lsCalc, "CAD-2", "COMPONENT", False, List(Inst(lsID, 0, "C3=100")))
            loQS.setAssemblyQuantityListByLocation(lsCalc, "Manual", "COMPONENT", False, List(Inst(lsID, 0, "D4=1000")))
            ' An hour either side of now, written without a time zone, brackets the moment the
            ' quantities above were stored.
            Dim lsLater As String = Xml.XmlConvert.ToString(Now.AddHours(1), Xml.XmlDateTimeSerializationMode.Unspecified)
            Dim lsEarlier As String = Xml.XmlConvert.ToString(Now.AddHours(-1), Xml.XmlDateTimeSerializationMode.Unspecified)
            ' Rereads the template's total on each call, so each assert sees the state after the
            ' delete before it.
            Dim loTotal = Function() CType(loQS.getAssemblyInstance(lsCalc, lsID, "COMPONENT").Payload, tcmAssemblyInstance).Quantity.Value

            ' One source per writer, named as it was written.
            Assert.Equal("CAD-1 CAD-2 Manual", String.Join(" ", CType(loQS.getSourceList(lsCalc).Payload, tcmSourceList).Cast(Of tcmSource)().Select(Function(s) s.Name)))
            ' Clearing Manual drops its 1000: 1111 - 1000 = 111.
            Assert.Equal(OK, loQS.clearExistingQuantities(lsCalc, "Manual").ResultType)
            Assert.Equal(111.0, loTotal())
            ' STARTSWITH with "CAD" covers CAD-1 and CAD-2, and "a1" limits the delete to location
            ' A1, so only its 1 goes, leaving 110.
            Assert.Equal(OK, loQS.deleteQuantities(lsCalc, "CAD", "STARTSWITH", "a1", "", "").ResultType)
            Assert.Equal(110.0, loTotal())
            ' A window starting an hour ahead, or one ending an hour ago, matches nothing stored.
            ' Both calls still answer OK, and the total stays 110.
            Assert.Equal(OK, loQS.deleteQuantities(lsCalc, "CAD-1", "MATCH", "", lsLater, "").ResultType)
            Assert.Equal(OK, loQS.deleteQuantities(lsCalc, "CAD-1", "MATCH", "", "", lsEarlier).ResultType)
            Assert.Equal(110.0, loTotal())
            ' With the window around now, CAD-1 loses its remaining B2=10, since A1 went earlier
            ' and D4 was replaced, leaving CAD-2's 100.
            Assert.Equal(OK, loQS.deleteQuantities(lsCalc, "CAD-1", "MATCH", " ", lsEarlier, lsLater).ResultType)
            Assert.Equal(100.0, loTotal())
            ' LIKE is refused as an error and deletes nothing.
            Assert.Equal(Err, loQS.deleteQuantities(lsCalc, "CAD-2", "LIKE", "", "", "").ResultType)
            Assert.Equal(100.0, loTotal())
            ' Deleting the COMPONENT templates leaves no sources at all.
            Assert.Equal(OK, loQS.deleteAssemblyTemplates(lsCalc, "COMPONENT").ResultType)
            Assert.Equal(Empty, loQS.getSourceList(lsCalc).ResultType)
        End Using
    End Sub

    <Fact>
    Public Sub AddSumsInPlacePerTemplateAndLocation()
        Using loServer As New StandIn(, "quantities.xml")
            Dim loQS As tcmQuantityService1 = loServer.Login().QuantityService
            ' Templates 7 and 07 both come back as ID 7, with 3 and 100: the first one counts.
            Dim loTotals As tcmAssemblyInstanceList = List(Inst("7", 5), Inst("99", 1))
            ' The add writes its sums back into loTotals itself, which Values then reads. Template
            ' 99 matches nothing stored and keeps its 1.
            loQS.addAssemblyQuantityList("61", "CAD", "COMPONENT", loTotals)
            Assert.Equal("8 1", Values(loTotals))
            Dim loByLocation As tcmAssemblyInstanceList = List(Inst("8", 0, "a1=2", "C3=1"))
            ' a1 comes back as 6, the 2 sent plus what is stored at A1, still spelled as sent. C3
            ' keeps the 1 sent.
            loQS.addAssemblyQuantityListByLocation("61", "CAD", "COMPONENT", loByLocation)
            Assert.Equal("a1=6 C3=1", Values(loByLocation))
        End Using
    End Sub

    <Fact>
    Public Sub SetAnswersRejectedInstances()
        Using loServer As New StandIn(, "quantities.xml")
            Dim loQS As tcmQuantityService1 = loServer.Login().QuantityService
            ' Template 99 comes back as item 1 of the payload, so the payload holds only the
            ' instances not taken, and the set answers OK rather than Empty. Template 8 still
            ' reads back as 2.
            Dim loResult As tcmResult = loQS.setAssemblyQuantityList2("61", "CAD", "COMPONENT", List(Inst("8", 2), Inst("99", 1)))
            Assert.Equal(OK, loResult.ResultType)
            Assert.Equal("99", CType(loResult.Payload, tcmAssemblyInstanceList)(1).TemplateID)
            Assert.Equal(2.0, CType(loQS.getAssemblyInstance("61", "8", "COMPONENT").Payload, tcmAssemblyInstance).Quantity.Value)
            ' Likewise, location Z9 is handed back inside its instance, and the answer is OK.
            loResult = loQS.setAssemblyQuantityListByLocation("61", "CAD", "COMPONENT", False, List(Inst("8", 0, "Z9=1")))
            Assert.Equal(OK, loResult.ResultType)
            Assert.Equal("Z9=1", Values(CType(loResult.Payload, tcmAssemblyInstanceList)))
        End Using
    End Sub

    <Fact>
    Public Sub ReadsOfNothingStoredAnswerEmpty()
        Using loServer As New StandIn()
            Dim loSession As tcmSession1 = loServer.Login()
            Dim lsCalc As String = Nothing
            StandIn.AddProject(loSession, "Q-6", lsCalc)
            Dim loQS As tcmQuantityService1 = loSession.QuantityService
            ' With nothing stored, reads answer Empty rather than Error. That holds even for an
            ' existing template with no children or locations.
            Assert.Equal(Empty, loQS.getAssemblyQuantityList(lsCalc, "COMPONENT", False).ResultType)
            Assert.Equal(Empty, loQS.getSourceList(lsCalc).ResultType)
            Dim lsElement As String = AddTemplates(loSession, lsCalc, "BUILDINGELEMENT", 1)(0)
            Assert.Equal(Empty, loQS.getChildAssemblyQuantityList(lsCalc, "BUILDINGELEMENT", lsElement, False).ResultType)
            Assert.Equal(Empty, loQS.getAssemblyInstanceList(lsCalc, lsElement, "BUILDINGELEMENT").ResultType)
        End Using
    End Sub

End Class
