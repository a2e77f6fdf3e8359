' Stand-in for the quantity web service (not the real server): the catalogs from the data file,
' kept in wire form under its root: ProjectGroups, UnitDefinitions, CostGroups and Groups.
Partial Public Class Server

    ''' <summary>The catalog element of the data file, or an empty one when it has none.</summary>
    Private Function DataCatalog(ByVal vName As String) As XElement
        Return If(Data.Element(Ns + vName), New XElement(Ns + vName))
    End Function

    Private Function Op_getProjectGroupList(ByVal r As Request) As XElement
        Return New XElement(Ns + "ProjectGroupListResponse", DataCatalog("ProjectGroups").Attributes(),
                            New XElement(Ns + "ProjectGroups", DataCatalog("ProjectGroups").Elements()))
    End Function

    Private Function Op_getProjectUnits(ByVal r As Request) As XElement
        FindProject(r.ProjectID)
        Return New XElement(Ns + "ProjectUnitsResponse", New XElement(DataCatalog("UnitDefinitions")))
    End Function

    Private Function Op_getCostGroupList(ByVal r As Request) As XElement
        FindProject(r.ProjectID)
        Return New XElement(Ns + "CostGroupListResponse", New XElement(DataCatalog("CostGroups")))
    End Function

    ''' <summary>The groups of the category; without name and description unless ElementFilter asks for descriptions (2).</summary>
    Private Function Op_getGroupList(ByVal r As Request) As XElement
        FindProject(r.ProjectID)
        Dim lsCategory As String = r.Arg("GroupCategory")
        Dim lbDescription As Boolean = (CInt(r.Arg("ElementFilter")) And 2) <> 0
        Dim loGroups As New XElement(Ns + "Groups")
        For Each loGroup As XElement In DataCatalog("Groups").Elements(Ns + "Group")
            If Not String.Equals(CStr(loGroup.Attribute("Category")), lsCategory, StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim loWire As New XElement(loGroup)
            If Not lbDescription Then
                loWire.SetAttributeValue("Name", Nothing)
                loWire.SetAttributeValue("Description", Nothing)
            End If
            loGroups.Add(loWire)
        Next
        Return New XElement(Ns + "GroupListResponse", loGroups)
    End Function

End Class
