' Stand-in for the quantity web service (not the real server): deleting, activating and listing
' projects, and the tag names a project keeps per assembly type (Project/TagNames/ProjectTagNames).
Partial Public Class Server

    Private Function Op_deleteProject(ByVal r As Request) As XElement
        FindProject(r.ProjectID).Remove()
        Return Nothing
    End Function

    Private Function Op_setProjectActive(ByVal r As Request) As XElement
        Dim lbActive As Boolean = XmlConvert.ToBoolean(r.Arg("IsActive"))
        FindProject(r.ProjectID).Element(Ns + "Project2").SetAttributeValue("IsActive", XmlConvert.ToString(lbActive))
        Return Nothing
    End Function

    ''' <summary>Used: the active projects; Total: the data file's ActiveProjectsTotal.</summary>
    Private Function Op_getNrOfActiveProjects(ByVal r As Request) As XElement
        Return New XElement(Ns + "getNrOfActiveProjectsResponse",
                            New XAttribute("Total", If(CStr(Data.Attribute("ActiveProjectsTotal")), "0")),
                            New XAttribute("Used", ListedProjects(True).Count()))
    End Function

    ''' <summary>The stored Project2 elements, only the active ones when asked.</summary>
    Private Function ListedProjects(ByVal vActiveOnly As Boolean) As IEnumerable(Of XElement)
        Return Store(Data, "Projects").Elements(Ns + "Project").Select(Function(p) p.Element(Ns + "Project2")).
            Where(Function(p) Not vActiveOnly OrElse XmlConvert.ToBoolean(If(CStr(p.Attribute("IsActive")), "false")))
    End Function

    ''' <summary>A Project2 as answered: without description, address, coordinates and schedule unless WithDetails.</summary>
    Private Shared Function Project2Wire(ByVal voProject2 As XElement, ByVal vWithDetails As Boolean) As XElement
        Dim loWire As New XElement(voProject2)
        If Not vWithDetails Then
            loWire.SetAttributeValue("Description", Nothing)
            loWire.Elements().Where(Function(e) e.Name <> Ns + "Identification" AndAlso e.Name <> Ns + "Status").Remove()
        End If
        Return loWire
    End Function

    ''' <summary>A Project2 in the older Project form.</summary>
    Private Shared Function ProjectWire(ByVal voProject2 As XElement, ByVal vWithDetails As Boolean) As XElement
        Dim loIdent As XElement = voProject2.Element(Ns + "Identification")
        Dim loWire As New XElement(Ns + "Project", voProject2.Attributes().Where(Function(a) a.Name <> "Description" AndAlso a.Name <> "DefaultLocationCode"))
        If loIdent IsNot Nothing Then
            loWire.SetAttributeValue("Name", CStr(loIdent.Attribute("Name")))
            loWire.SetAttributeValue("ProjectNumber", CStr(loIdent.Attribute("Number")))
            loWire.SetAttributeValue("Version", CStr(loIdent.Attribute("Version")))
            loWire.SetAttributeValue("CreationDate", CStr(loIdent.Attribute("CreationDate")))
        End If
        If vWithDetails Then
            If voProject2.Attribute("Description") IsNot Nothing Then loWire.Add(New XElement(Ns + "Description", CStr(voProject2.Attribute("Description"))))
            Dim loSchedule As XElement = voProject2.Element(Ns + "Schedule")
            If loSchedule IsNot Nothing Then
                loWire.Add(New XElement(Ns + "Summary", loSchedule.Attributes().Where(Function(a) a.Name = "TenderDate" OrElse a.Name = "ConstructionStartDate" OrElse a.Name = "ConstructionEndDate")))
            End If
            loWire.Add(voProject2.Elements(Ns + "PostalAddress"), voProject2.Elements(Ns + "MapCoordinates"))
        End If
        Return loWire
    End Function

    Private Function Op_getProjectList(ByVal r As Request) As XElement
        Dim lbDetails As Boolean = XmlConvert.ToBoolean(r.Arg("WithDetails"))
        Return New XElement(Ns + "ProjectListResponse",
                            New XElement(Ns + "Projects", ListedProjects(False).Select(Function(p) ProjectWire(p, lbDetails))))
    End Function

    Private Function Op_getProjectList2(ByVal r As Request) As XElement
        Dim lbDetails As Boolean = XmlConvert.ToBoolean(r.Arg("WithDetails"))
        Return New XElement(Ns + "ProjectList2Response",
                            New XElement(Ns + "Projects", ListedProjects(XmlConvert.ToBoolean(r.Arg("ActiveProjectsOnly"))).Select(Function(p) ProjectWire(p, lbDetails))))
    End Function

    ''' <summary>For a Status other than ALL only the projects that carry it.</summary>
    Private Function Op_getProjectList3(ByVal r As Request) As XElement
        Dim lbDetails As Boolean = XmlConvert.ToBoolean(r.Arg("WithDetails"))
        Dim lsStatus As String = r.Arg("Status")
        Dim loProjects As IEnumerable(Of XElement) = ListedProjects(XmlConvert.ToBoolean(r.Arg("ActiveProjectsOnly")))
        If lsStatus <> "ALL" Then
            loProjects = loProjects.Where(Function(p) p.Elements(Ns + "Status").Elements(Ns + "Status").Any(Function(s) String.Equals(CStr(s.Attribute("Value")), lsStatus, StringComparison.OrdinalIgnoreCase)))
        End If
        Return New XElement(Ns + "ProjectList3Response",
                            New XElement(Ns + "Projects", loProjects.Select(Function(p) Project2Wire(p, lbDetails))))
    End Function

#Region " Tag names "

    Private Function StoredTagNames(ByVal r As Request) As XElement
        Dim lsType As String = r.Arg("AssemblyType")
        Return Store(FindProject(r.ProjectID), "TagNames").Elements(Ns + "ProjectTagNames").FirstOrDefault(Function(t) CStr(t.Attribute("AssemblyType")) = lsType)
    End Function

    ''' <summary>Replaces the tag names of the assembly type with the ones sent.</summary>
    Private Function Op_addProjectTagNames(ByVal r As Request) As XElement
        Op_deleteProjectTagNames(r)
        Store(FindProject(r.ProjectID), "TagNames").Add(New XElement(Ns + "ProjectTagNames",
                                                                     New XAttribute("AssemblyType", r.Arg("AssemblyType")),
                                                                     r.ArgEl("ProjectTagNames").Attributes().Where(Function(a) Not a.IsNamespaceDeclaration)))
        Return Nothing
    End Function

    Private Function Op_getProjectTagNames(ByVal r As Request) As XElement
        Dim loAnswer As New XElement(Ns + "ProjectTagNamesResponse")
        Dim loTags As XElement = StoredTagNames(r)
        If loTags IsNot Nothing Then
            loAnswer.Add(New XElement(Ns + "ProjectTagNames", loTags.Attributes().Where(Function(a) a.Name <> "AssemblyType")))
        End If
        Return loAnswer
    End Function

    Private Function Op_deleteProjectTagNames(ByVal r As Request) As XElement
        Dim loTags As XElement = StoredTagNames(r)
        If loTags IsNot Nothing Then loTags.Remove()
        Return Nothing
    End Function

#End Region

End Class
