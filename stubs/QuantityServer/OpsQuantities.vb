' Stand-in for the quantity web service (not the real server): assembly quantities of a calculation.
' Store: Calculation/Quantities/Q with Source, TemplateID, AssemblyType, Location, Value, Time, ParentID:
' one per template and location (blank: not by location), with the source and time that last set it.
Partial Public Class Server

    Private Function QtyRows(ByVal voCalculation As XElement) As List(Of XElement)
        Return Store(voCalculation, "Quantities").Elements(Ns + "Q").ToList()
    End Function

    Private Function QtyTemplate(ByVal voCalculation As XElement, ByVal vID As String) As XElement
        Return FindTemplates(voCalculation).FirstOrDefault(Function(t) CStr(t.Attribute("ID")) = vID)
    End Function

    ''' <summary>The project's location with this code (any case), or Nothing.</summary>
    Private Function QtyLocation(ByVal voCalculation As XElement, ByVal vCode As String) As XElement
        Dim loProject As XElement = voCalculation.Parent.Parent
        Return Store(loProject, "Locations").Elements(Ns + "Location").FirstOrDefault(Function(l) String.Equals(CStr(l.Attribute("Code")), vCode, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Shared Function QtyValue(ByVal voQuantity As XElement) As Double
        Return XmlConvert.ToDouble(If(CStr(voQuantity.Attribute("Value")), "0"))
    End Function

    Private Shared Function QtyTime(ByVal vText As String) As Date
        Return XmlConvert.ToDateTime(vText, XmlDateTimeSerializationMode.Local)
    End Function

    Private Function QtySet(ByVal r As Request, ByVal vByLocation As Boolean) As XElement
        Dim loCalculation As XElement = FindCalculation(r.CalculationID)
        Dim loRejected As New XElement(Ns + "RejectedAssemblyInstanceList")
        For Each loInstance As XElement In r.ArgList("AssemblyInstanceList")
            QtySetInstance(loCalculation, If(r.Arg("SourceName"), ""), r.Arg("AssemblyType"), Nothing, loInstance, vByLocation, r.Arg("ClearQuantities") = "true", loRejected)
        Next
        Return New XElement(Ns + "R", loRejected)
    End Function

    ''' <summary>
    ''' Replaces the template's quantity of one instance (per location when asked), whichever source
    ''' set it before, then its children; an unknown template or location puts the instance into
    ''' the rejected list.
    ''' </summary>
    Private Sub QtySetInstance(ByVal voCalculation As XElement, ByVal vSource As String, ByVal vType As String, ByVal vParentID As String,
                               ByVal voInstance As XElement, ByVal vByLocation As Boolean, ByVal vClear As Boolean, ByVal voRejected As XElement)
        Dim lsID As String = CStr(voInstance.Attribute("TemplateID"))
        Dim loTemplate As XElement = QtyTemplate(voCalculation, lsID)
        Dim loLocations As List(Of XElement) = voInstance.Elements(Ns + "Locations").Elements(Ns + "Location").ToList()
        If loTemplate Is Nothing OrElse CStr(loTemplate.Attribute("ParentAssemblyID")) <> vParentID OrElse
           (vParentID Is Nothing AndAlso CStr(loTemplate.Attribute("AssemblyType")) <> vType) OrElse
           (vByLocation AndAlso loLocations.Any(Function(l) QtyLocation(voCalculation, CStr(l.Attribute("Code"))) Is Nothing)) Then
            voRejected.Add(Wire(voInstance, "AssemblyInstance"))
            Return
        End If
        Dim loStored As Func(Of IEnumerable(Of XElement)) = Function() QtyRows(voCalculation).Where(Function(q) CStr(q.Attribute("TemplateID")) = lsID)
        If vByLocation Then
            If vClear Then loStored().Where(Function(q) CStr(q.Attribute("Location")) <> "").Remove()
            For Each loLocation As XElement In loLocations
                Dim lsCode As String = CStr(QtyLocation(voCalculation, CStr(loLocation.Attribute("Code"))).Attribute("Code"))
                loStored().Where(Function(q) CStr(q.Attribute("Location")) = lsCode).Remove()
                QtyAddRow(voCalculation, vSource, loTemplate, lsCode, loLocation.Element(Ns + "Quantity"), vParentID)
            Next
        Else
            loStored().Remove()
            QtyAddRow(voCalculation, vSource, loTemplate, "", voInstance.Element(Ns + "Quantity"), vParentID)
        End If
        For Each loChild As XElement In voInstance.Elements(Ns + "AssemblyInstanceList").Elements(Ns + "AssemblyInstance")
            QtySetInstance(voCalculation, vSource, vType, lsID, loChild, vByLocation, vClear, voRejected)
        Next
    End Sub

    Private Sub QtyAddRow(ByVal voCalculation As XElement, ByVal vSource As String, ByVal voTemplate As XElement, ByVal vLocation As String, ByVal voQuantity As XElement, ByVal vParentID As String)
        If voQuantity Is Nothing Then Return
        Store(voCalculation, "Quantities").Add(New XElement(Ns + "Q",
                                                         New XAttribute("Source", vSource),
                                                         New XAttribute("TemplateID", CStr(voTemplate.Attribute("ID"))),
                                                         New XAttribute("AssemblyType", CStr(voTemplate.Attribute("AssemblyType"))),
                                                         New XAttribute("Location", vLocation),
                                                         New XAttribute("Value", XmlConvert.ToString(QtyValue(voQuantity))),
                                                         New XAttribute("Time", XmlConvert.ToString(Now, XmlDateTimeSerializationMode.Local)),
                                                         If(vParentID Is Nothing, Nothing, New XAttribute("ParentID", vParentID))))
    End Sub

    Private Shared Function QtyQuantityWire(ByVal voTemplate As XElement, ByVal vValue As Double) As XElement
        Dim loQuantity As New XElement(Ns + "Quantity", New XAttribute("Value", XmlConvert.ToString(vValue)))
        Dim loUnit As XElement = voTemplate.Element(Ns + "QuantityTemplate")
        If loUnit IsNot Nothing Then loQuantity.Add(loUnit.Attribute("UnitCode"), loUnit.Attribute("UnitType"))
        Return loQuantity
    End Function

    ''' <summary>
    ''' A template's instance: the sum of all its rows, per location when the filter has bit 2 (with
    ''' the location's description for bit 4), and the child instances when asked.
    ''' </summary>
    Private Function QtyInstanceWire(ByVal voCalculation As XElement, ByVal voTemplate As XElement, ByVal vFilter As Integer, ByVal vChildren As Boolean) As XElement
        Dim lsID As String = CStr(voTemplate.Attribute("ID"))
        Dim loRows As List(Of XElement) = QtyRows(voCalculation).Where(Function(q) CStr(q.Attribute("TemplateID")) = lsID).ToList()
        Dim loInstance As New XElement(Ns + "AssemblyInstance",
                                       New XAttribute("TemplateID", lsID),
                                       New XAttribute("AssemblyType", CStr(voTemplate.Attribute("AssemblyType"))),
                                       QtyQuantityWire(voTemplate, loRows.Sum(Function(q) QtyValue(q))))
        If (vFilter And 2) <> 0 Then loInstance.Add(QtyLocationsWire(voCalculation, voTemplate, loRows, vFilter))
        If vChildren AndAlso CStr(voTemplate.Attribute("AssemblyType")) = "BUILDINGELEMENT" Then
            loInstance.Add(New XElement(Ns + "AssemblyInstanceList",
                                        FindTemplates(voCalculation).Where(Function(t) CStr(t.Attribute("ParentAssemblyID")) = lsID).Select(Function(t) QtyInstanceWire(voCalculation, t, vFilter, False))))
        End If
        Return loInstance
    End Function

    Private Function QtyLocationsWire(ByVal voCalculation As XElement, ByVal voTemplate As XElement, ByVal voRows As List(Of XElement), ByVal vFilter As Integer) As XElement
        Dim loLocations As New XElement(Ns + "Locations")
        For Each loGroup In voRows.Where(Function(q) CStr(q.Attribute("Location")) <> "").GroupBy(Function(q) CStr(q.Attribute("Location")).ToUpperInvariant()).OrderBy(Function(g) g.Key)
            Dim lsCode As String = CStr(loGroup.First().Attribute("Location"))
            Dim loLocation As New XElement(Ns + "Location", New XAttribute("Code", lsCode), QtyQuantityWire(voTemplate, loGroup.Sum(Function(q) QtyValue(q))))
            Dim loKnown As XElement = QtyLocation(voCalculation, lsCode)
            If (vFilter And 4) <> 0 AndAlso loKnown IsNot Nothing Then loLocation.Add(loKnown.Attribute("Description"))
            loLocations.Add(loLocation)
        Next
        Return loLocations
    End Function

    Private Function QtyCompositesWire(ByVal voCalculation As XElement, ByVal voTemplates As IEnumerable(Of XElement), ByVal r As Request) As XElement
        Dim liTemplateFilter As Integer = CInt(If(r.Arg("TemplateElementFilter"), "0"))
        Dim liInstanceFilter As Integer = CInt(If(r.Arg("InstanceElementFilter"), "0"))
        Dim loList As New XElement(Ns + "AssemblyComposites")
        For Each loTemplate As XElement In voTemplates.ToList()
            Dim loWire As XElement = Wire(loTemplate, "AssemblyTemplate")
            loWire.SetAttributeValue("ParentAssemblyID", Nothing)
            If (liTemplateFilter And 8) = 0 Then loWire.SetAttributeValue("Description", Nothing)
            loList.Add(New XElement(Ns + "AssemblyComposite", loWire, QtyInstanceWire(voCalculation, loTemplate, liInstanceFilter, True)))
        Next
        Return New XElement(Ns + "R", loList)
    End Function

    ''' <summary>
    ''' The template the request names, of the named type; unknown, of another type, or not under
    ''' the named parent of the named parent type, is a fault.
    ''' </summary>
    Private Function QtyRequestedTemplate(ByVal voCalculation As XElement, ByVal r As Request) As XElement
        Dim loTemplate As XElement = FindTemplate(voCalculation, r.Arg("AssemblyTemplateType"), r.Arg("AssemblyTemplateID"))
        Dim lsParentID As String = r.Arg("ParentAssemblyTemplateID")
        If lsParentID IsNot Nothing AndAlso CStr(loTemplate.Attribute("ParentAssemblyID")) <> CStr(FindTemplate(voCalculation, r.Arg("ParentAssemblyTemplateType"), lsParentID).Attribute("ID")) Then
            Throw New SoapFault("Assembly template " & r.Arg("AssemblyTemplateID") & " does not exist.")
        End If
        Return loTemplate
    End Function

    Private Function Op_setAssemblyQuantityList(ByVal r As Request) As XElement
        Return QtySet(r, False)
    End Function

    Private Function Op_setAssemblyQuantityListByLocation(ByVal r As Request) As XElement
        Return QtySet(r, True)
    End Function

    Private Function Op_getAssemblyQuantityList(ByVal r As Request) As XElement
        Dim loCalculation As XElement = FindCalculation(r.CalculationID)
        Return QtyCompositesWire(loCalculation, FindTemplates(loCalculation).Where(Function(t) CStr(t.Attribute("ParentAssemblyID")) = "" AndAlso CStr(t.Attribute("AssemblyType")) = r.Arg("AssemblyType")), r)
    End Function

    Private Function Op_getChildAssemblyQuantityList(ByVal r As Request) As XElement
        Dim loCalculation As XElement = FindCalculation(r.CalculationID)
        Dim lsParentID As String = r.Arg("ParentAssemblyTemplateID")
        If QtyTemplate(loCalculation, lsParentID) Is Nothing Then Throw New SoapFault("Assembly template " & lsParentID & " does not exist.")
        Return QtyCompositesWire(loCalculation, FindTemplates(loCalculation).Where(Function(t) CStr(t.Attribute("ParentAssemblyID")) = lsParentID), r)
    End Function

    Private Function Op_getAssemblyInstance(ByVal r As Request) As XElement
        Dim loCalculation As XElement = FindCalculation(r.CalculationID)
        Return New XElement(Ns + "R", QtyInstanceWire(loCalculation, QtyRequestedTemplate(loCalculation, r), 2, CInt(r.Arg("ElementFilter")) <> 0))
    End Function

    Private Function Op_getAssemblyInstanceList(ByVal r As Request) As XElement
        Dim loCalculation As XElement = FindCalculation(r.CalculationID)
        Dim loTemplate As XElement = QtyRequestedTemplate(loCalculation, r)
        Dim lsID As String = CStr(loTemplate.Attribute("ID"))
        Return New XElement(Ns + "R", QtyLocationsWire(loCalculation, loTemplate, QtyRows(loCalculation).Where(Function(q) CStr(q.Attribute("TemplateID")) = lsID).ToList(), 2))
    End Function

    Private Function Op_getSourceList(ByVal r As Request) As XElement
        Dim loNames = QtyRows(FindCalculation(r.CalculationID)).Select(Function(q) CStr(q.Attribute("Source"))).Distinct()
        Return New XElement(Ns + "R", New XElement(Ns + "Sources", loNames.Select(Function(n) New XElement(Ns + "Source", New XAttribute("Name", n)))))
    End Function

    Private Function Op_clearExistingQuantities(ByVal r As Request) As XElement
        Dim lsSource As String = If(r.Arg("SourceName"), "")
        QtyRows(FindCalculation(r.CalculationID)).Where(Function(q) CStr(q.Attribute("Source")) = lsSource).Remove()
        Return Nothing
    End Function

    ''' <summary>
    ''' Removes the rows of the named source (MATCH or STARTSWITH), narrowed by a location code and
    ''' a time window when those are given.
    ''' </summary>
    Private Function Op_deleteQuantities(ByVal r As Request) As XElement
        Dim lsSource As String = If(r.Arg("SourceName"), "")
        Dim lsOperator As String = r.Arg("SourceNameOperator")
        If lsOperator <> "MATCH" AndAlso lsOperator <> "STARTSWITH" Then Throw New SoapFault("Invalid SourceNameOperator " & lsOperator & ".")
        Dim lsLocation As String = If(r.Arg("LocationCode"), "").Trim()
        Dim lsStart As String = If(r.Arg("StartTime"), "")
        Dim lsEnd As String = If(r.Arg("EndTime"), "")
        QtyRows(FindCalculation(r.CalculationID)).Where(
            Function(q) If(lsOperator = "MATCH", CStr(q.Attribute("Source")) = lsSource, CStr(q.Attribute("Source")).StartsWith(lsSource)) AndAlso
                        (lsLocation = "" OrElse String.Equals(CStr(q.Attribute("Location")), lsLocation, StringComparison.OrdinalIgnoreCase)) AndAlso
                        (lsStart = "" OrElse QtyTime(CStr(q.Attribute("Time"))) >= QtyTime(lsStart)) AndAlso
                        (lsEnd = "" OrElse QtyTime(CStr(q.Attribute("Time"))) <= QtyTime(lsEnd))).Remove()
        Return Nothing
    End Function

End Class
