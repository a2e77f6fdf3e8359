' Stand-in for the quantity web service (not the real server): projects and their calculations.
' A project's store is Data/Projects/Project[@ID] holding its Project2 element (the wire form)
' and Calculations/Calculation, whose attributes are the wire form of the calculation and whose
' child elements are the calculation's own stores.
Partial Public Class Server

    ''' <summary>
    ''' Creates an active project with a new ID, its creation date and one calculation.
    ''' </summary>
    Private Function Op_addProject(ByVal r As Request) As XElement
        Dim lsID As String = NewID()
        Dim loProject2 As New XElement(Ns + "Project2",
                                       New XElement(Ns + "Identification",
                                                    New XAttribute("Number", If(r.Arg("Number"), "")),
                                                    New XAttribute("Name", If(r.Arg("Name"), "")),
                                                    New XAttribute("Version", "1"),
                                                    New XAttribute("CreationDate", XmlConvert.ToString(Now, Xml.XmlDateTimeSerializationMode.Local))),
                                       New XAttribute("ID", lsID),
                                       New XAttribute("ProjectGroup", If(r.Arg("ProjectGroup"), "")),
                                       New XAttribute("IsActive", "true"))
        Store(Data, "Projects").Add(New XElement(Ns + "Project", New XAttribute("ID", lsID), loProject2,
                                                 New XElement(Ns + "Calculations",
                                                              New XElement(Ns + "Calculation",
                                                                           New XAttribute("ID", NewID()),
                                                                           New XAttribute("Code", "1"),
                                                                           New XAttribute("Name", If(r.Arg("Name"), ""))))))
        Return New XElement(Ns + "AddProjectResponse", New XElement(loProject2))
    End Function

    ''' <summary>
    ''' The calculations of the header's project, with their description when ElementFilter is not 0.
    ''' </summary>
    Private Function Op_getProjectCalculationList(ByVal r As Request) As XElement
        Dim loList As New XElement(Ns + "Calculations")
        For Each loCalculation As XElement In Store(FindProject(r.ProjectID), "Calculations").Elements(Ns + "Calculation")
            Dim loWire As New XElement(Ns + "Calculation", loCalculation.Attributes())
            If r.Arg("ElementFilter") = "0" Then loWire.SetAttributeValue("Description", Nothing)
            loList.Add(loWire)
        Next
        Return New XElement(Ns + "ProjectCalculationListResponse", loList)
    End Function

End Class
