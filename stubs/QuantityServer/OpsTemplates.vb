' Stand-in for the quantity web service (not the real server): assembly templates of a calculation.
' Store: Calculation/AssemblyTemplates/AssemblyTemplate (wire form; a child template also has ParentAssemblyID).
Partial Public Class Server

    ''' <summary>The stored templates of a calculation, children included.</summary>
    Friend Function FindTemplates(ByVal voCalculation As XElement) As IEnumerable(Of XElement)
        Return Store(voCalculation, "AssemblyTemplates").Elements(Ns + "AssemblyTemplate")
    End Function

    ''' <summary>The template with this ID and type; unknown is a fault.</summary>
    Private Function FindTemplate(ByVal voCalculation As XElement, ByVal vType As String, ByVal vID As String) As XElement
        Dim loTemplate As XElement = FindTemplates(voCalculation).FirstOrDefault(Function(t) CStr(t.Attribute("ID")) = vID AndAlso CStr(t.Attribute("AssemblyType")) = vType)
        If loTemplate Is Nothing Then Throw New SoapFault("Assembly template " & vID & " (" & vType & ") does not exist.")
        Return loTemplate
    End Function

    ''' <summary>
    ''' Stores the sent templates under the type (Nothing: as sent) and parent (Nothing: none). With
    ''' vReplace a sent ID that is already stored there replaces that template; the rest get new IDs.
    ''' </summary>
    Private Function StoreTemplates(ByVal voCalculation As XElement, ByVal vType As String, ByVal vParentID As String, ByVal voSent As List(Of XElement), ByVal vReplace As Boolean) As XElement
        Dim loAnswer As New XElement(Ns + "AssemblyTemplates")
        Dim loStored As New List(Of XElement)
        For Each loSent As XElement In voSent
            Dim loTemplate As New XElement(Ns + "AssemblyTemplate", loSent.Attributes(), loSent.Elements())
            If vType IsNot Nothing Then loTemplate.SetAttributeValue("AssemblyType", vType)
            If CStr(loTemplate.Attribute("AssemblyType")) = "" Then loTemplate.SetAttributeValue("AssemblyType", "COMPONENT")
            loTemplate.SetAttributeValue("ParentAssemblyID", vParentID)
            Dim loOld As XElement = Nothing
            If vReplace Then
                loOld = FindTemplates(voCalculation).FirstOrDefault(Function(t) CStr(t.Attribute("ID")) = CStr(loSent.Attribute("ID")) AndAlso
                                                                       CStr(t.Attribute("ParentAssemblyID")) = vParentID AndAlso
                                                                       CStr(t.Attribute("AssemblyType")) = CStr(loTemplate.Attribute("AssemblyType")))
            End If
            If loOld IsNot Nothing Then
                loOld.ReplaceWith(loTemplate)
            Else
                loTemplate.SetAttributeValue("ID", NewID())
                Store(voCalculation, "AssemblyTemplates").Add(loTemplate)
            End If
            loStored.Add(loTemplate)
        Next
        RefreshFlags(voCalculation)
        For Each loTemplate As XElement In loStored
            loAnswer.Add(TemplateWire(loTemplate, 8))
        Next
        Return loAnswer
    End Function

    ''' <summary>Sets HasChildAssemblies and HasChildItems of every template from what is stored.</summary>
    Private Sub RefreshFlags(ByVal voCalculation As XElement)
        For Each loTemplate As XElement In FindTemplates(voCalculation)
            Dim lsID As String = CStr(loTemplate.Attribute("ID"))
            loTemplate.SetAttributeValue("HasChildAssemblies", XmlConvert.ToString(FindTemplates(voCalculation).Any(Function(t) CStr(t.Attribute("ParentAssemblyID")) = lsID)))
            loTemplate.SetAttributeValue("HasChildItems", XmlConvert.ToString(ChildItemTemplates(loTemplate).Any()))
        Next
    End Sub

    ''' <summary>A stored template as answered, without ParentAssemblyID.</summary>
    Private Function TemplateWire(ByVal voTemplate As XElement, ByVal vFilter As Integer) As XElement
        Dim loWire As XElement = WithNames(Wire(voTemplate, "AssemblyTemplate"), vFilter)
        loWire.SetAttributeValue("ParentAssemblyID", Nothing)
        Return loWire
    End Function

    ''' <summary>The element, without its names and descriptions unless filter bit 8 asks for them.</summary>
    Private Function WithNames(ByVal voElement As XElement, ByVal vFilter As Integer) As XElement
        If (vFilter And 8) = 0 Then
            For Each loEl As XElement In voElement.DescendantsAndSelf()
                loEl.SetAttributeValue("Name", Nothing)
                loEl.SetAttributeValue("Description", Nothing)
            Next
        End If
        Return voElement
    End Function

    ''' <summary>The templates that match, answered under the ElementFilter.</summary>
    Private Function ListTemplates(ByVal r As Request, ByVal vMatch As Func(Of XElement, Boolean)) As XElement
        Dim loCalculation As XElement = FindCalculation(r.CalculationID)
        RefreshFlags(loCalculation)
        Dim liFilter As Integer = CInt(r.Arg("ElementFilter"))
        Return New XElement(Ns + "R", New XElement(Ns + "AssemblyTemplates",
                                                   FindTemplates(loCalculation).Where(vMatch).Select(Function(t) TemplateWire(t, liFilter))))
    End Function

    Private Function Op_addAssemblyTemplateList(ByVal r As Request) As XElement
        Return New XElement(Ns + "R", StoreTemplates(FindCalculation(r.CalculationID), r.Arg("AssemblyType"), Nothing, r.ArgList("AssemblyTemplateList"), False))
    End Function

    Private Function Op_addAssemblyTemplateList2(ByVal r As Request) As XElement
        Return Op_addAssemblyTemplateList(r)
    End Function

    Private Function Op_setAssemblyTemplateList(ByVal r As Request) As XElement
        Return New XElement(Ns + "R", StoreTemplates(FindCalculation(r.CalculationID), r.Arg("AssemblyType"), Nothing, r.ArgList("AssemblyTemplateList"), True))
    End Function

    Private Function Op_addChildAssemblyTemplateList(ByVal r As Request) As XElement
        Dim loCalculation As XElement = FindCalculation(r.CalculationID)
        Dim loParent As XElement = FindTemplate(loCalculation, r.Arg("ParentAssemblyTemplateType"), r.Arg("ParentAssemblyTemplateID"))
        Return New XElement(Ns + "R", StoreTemplates(loCalculation, Nothing, CStr(loParent.Attribute("ID")), r.ArgList("ChildAssemblyTemplateList"), False))
    End Function

    Private Function Op_setChildAssemblyTemplateList(ByVal r As Request) As XElement
        Dim loCalculation As XElement = FindCalculation(r.CalculationID)
        Dim loParent As XElement = FindTemplate(loCalculation, r.Arg("ParentAssemblyTemplateType"), r.Arg("ParentAssemblyTemplateID"))
        Return New XElement(Ns + "R", StoreTemplates(loCalculation, Nothing, CStr(loParent.Attribute("ID")), r.ArgList("ChildAssemblyTemplateList"), True))
    End Function

    ''' <summary>Removes the templates of the type and the children under them, with their quantities.</summary>
    Private Function Op_deleteAssemblyTemplates(ByVal r As Request) As XElement
        Dim loCalculation As XElement = FindCalculation(r.CalculationID)
        Dim loGone As List(Of XElement) = FindTemplates(loCalculation).Where(Function(t) CStr(t.Attribute("AssemblyType")) = r.Arg("AssemblyType")).ToList()
        Dim loIDs As New HashSet(Of String)(loGone.Select(Function(t) CStr(t.Attribute("ID"))))
        loGone.AddRange(FindTemplates(loCalculation).Where(Function(t) loIDs.Contains(CStr(t.Attribute("ParentAssemblyID")))))
        For Each loTemplate As XElement In loGone.Distinct()
            loIDs.Add(CStr(loTemplate.Attribute("ID")))
            loTemplate.Remove()
        Next
        QtyRows(loCalculation).Where(Function(q) loIDs.Contains(CStr(q.Attribute("TemplateID")))).Remove()
        RefreshFlags(loCalculation)
        Return Nothing
    End Function

    ''' <summary>The top-level templates of the type.</summary>
    Private Function Op_getAssemblyQuantityTemplateList(ByVal r As Request) As XElement
        Return ListTemplates(r, Function(t) CStr(t.Attribute("AssemblyType")) = r.Arg("AssemblyTemplateType") AndAlso t.Attribute("ParentAssemblyID") Is Nothing)
    End Function

    Private Function Op_getChildAssemblyQuantityTemplateList(ByVal r As Request) As XElement
        Dim lsParentID As String = CStr(FindTemplate(FindCalculation(r.CalculationID), r.Arg("ParentAssemblyTemplateType"), r.Arg("ParentAssemblyTemplateID")).Attribute("ID"))
        Return ListTemplates(r, Function(t) CStr(t.Attribute("ParentAssemblyID")) = lsParentID)
    End Function

End Class
