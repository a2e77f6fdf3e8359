' Stand-in for the quantity web service (not the real server): items and item templates, read from the data file.
' Layout: Data/ItemTemplates/ItemTemplate (wire form + AssemblyClass, the ClassificationReference of the assembly templates it is a child item of) and Data/Items/ItemInstance (wire form + LocationID).
Partial Public Class Server

    ''' <summary>The data file's item templates that are child items of this assembly template.</summary>
    Private Function ChildItemTemplates(ByVal voAssemblyTemplate As XElement) As IEnumerable(Of XElement)
        Dim loReference As XElement = voAssemblyTemplate.Element(Ns + "ClassificationReference")
        Dim lsClass As String = If(loReference Is Nothing, "", CStr(loReference.Attribute("ReferencedItem")))
        Return Store(Data, "ItemTemplates").Elements(Ns + "ItemTemplate").Where(Function(t) lsClass <> "" AndAlso CStr(t.Attribute("AssemblyClass")) = lsClass)
    End Function

    Private Shared Function ItemTemplateWire(ByVal voTemplate As XElement) As XElement
        Dim loWire As XElement = Wire(voTemplate, "ItemTemplate")
        loWire.SetAttributeValue("AssemblyClass", Nothing)
        Return loWire
    End Function

    ''' <summary>
    ''' One composite per template that has items at the location (blank: anywhere; any case), with
    ''' their summed quantity; a location that neither holds items nor is one of the project's is a fault.
    ''' </summary>
    Private Function ItemComposites(ByVal voCalculation As XElement, ByVal voTemplates As IEnumerable(Of XElement), ByVal vLocationID As String, ByVal vFilter As Integer) As XElement
        Dim loItems As IEnumerable(Of XElement) = Store(Data, "Items").Elements(Ns + "ItemInstance")
        If vLocationID <> "" Then
            loItems = loItems.Where(Function(i) String.Equals(CStr(i.Attribute("LocationID")), vLocationID, StringComparison.OrdinalIgnoreCase)).ToList()
            If Not loItems.Any() AndAlso QtyLocation(voCalculation, vLocationID) Is Nothing Then Throw New SoapFault("Location " & vLocationID & " does not exist.")
        End If
        Dim loList As New XElement(Ns + "ItemComposites")
        For Each loTemplate As XElement In voTemplates
            Dim lsID As String = CStr(loTemplate.Attribute("ID"))
            Dim loQuantities As List(Of XElement) = loItems.Where(Function(i) CStr(i.Attribute("TemplateID")) = lsID).Select(Function(i) i.Element(Ns + "Quantity")).ToList()
            If loQuantities.Count = 0 Then Continue For
            Dim loQuantity As New XElement(loQuantities(0))
            loQuantity.SetAttributeValue("Value", XmlConvert.ToString(loQuantities.Sum(Function(q) XmlConvert.ToDouble(CStr(q.Attribute("Value"))))))
            loList.Add(New XElement(Ns + "ItemComposite",
                                    WithNames(ItemTemplateWire(loTemplate), vFilter),
                                    New XElement(Ns + "ItemInstance", New XAttribute("TemplateID", lsID), loQuantity)))
        Next
        Return New XElement(Ns + "R", loList)
    End Function

    Private Function Op_getItemQuantityTemplateList(ByVal r As Request) As XElement
        FindCalculation(r.CalculationID)
        Return New XElement(Ns + "R", New XElement(Ns + "ItemTemplates", Store(Data, "ItemTemplates").Elements(Ns + "ItemTemplate").Select(AddressOf ItemTemplateWire)))
    End Function

    Private Function Op_getChildItemQuantityTemplateList(ByVal r As Request) As XElement
        Dim loParent As XElement = FindTemplate(FindCalculation(r.CalculationID), r.Arg("ParentAssemblyTemplateType"), r.Arg("ParentAssemblyTemplateID"))
        Return New XElement(Ns + "R", New XElement(Ns + "ItemTemplates", ChildItemTemplates(loParent).Select(AddressOf ItemTemplateWire)))
    End Function

    Private Function Op_getChildItemQuantityList(ByVal r As Request) As XElement
        Dim loCalculation As XElement = FindCalculation(r.CalculationID)
        Dim loTemplate As XElement = FindTemplate(loCalculation, r.Arg("AssemblyTemplateType"), r.Arg("AssemblyTemplateID"))
        Return ItemComposites(loCalculation, ChildItemTemplates(loTemplate), r.Arg("LocationID"), CInt(r.Arg("TemplateElementFilter")))
    End Function

    Private Function Op_getItemList(ByVal r As Request) As XElement
        Return ItemComposites(FindCalculation(r.CalculationID), Store(Data, "ItemTemplates").Elements(Ns + "ItemTemplate"), r.Arg("LocationID"), CInt(r.Arg("TemplateElementFilter")))
    End Function

End Class
