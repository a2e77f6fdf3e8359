' Stand-in for the quantity web service (not the real server): a project's locations and spaces.
' Store: Project/Locations/Location (Code, Description, Order and the SpaceIdentification it names).
Partial Public Class Server

    Private Function ProjectLocations(ByVal r As Request) As XElement
        Return Store(FindProject(r.ProjectID), "Locations")
    End Function

    ''' <summary>Adds the locations; one whose code is already there replaces it.</summary>
    Private Function Op_addLocationList(ByVal r As Request) As XElement
        Dim loStore As XElement = ProjectLocations(r)
        Dim loNew As List(Of XElement) = r.ArgList("LocationList")
        If loNew.Any(Function(l) String.IsNullOrWhiteSpace(CStr(l.Attribute("Code")))) Then Throw New SoapFault("A location needs a code.")
        For Each loLocation As XElement In loNew
            Dim lsCode As String = CStr(loLocation.Attribute("Code"))
            loStore.Elements(Ns + "Location").Where(Function(l) String.Equals(CStr(l.Attribute("Code")), lsCode, StringComparison.OrdinalIgnoreCase)).Remove()
            Dim loStored As New XElement(Ns + "Location", loLocation.Attributes())
            Dim loSpace As XElement = loLocation.Element(Ns + "SpaceIdentification")
            If loSpace IsNot Nothing AndAlso CStr(loSpace.Attribute("Code")) <> "" Then loStored.Add(New XElement(Ns + "SpaceIdentification", loSpace.Attributes()))
            loStore.Add(loStored)
        Next
        Return Nothing
    End Function

    Private Function Op_deleteLocations(ByVal r As Request) As XElement
        ProjectLocations(r).RemoveAll()
        Return Nothing
    End Function

    ''' <summary>Codes and order; descriptions only when ElementFilter asks for them (2).</summary>
    Private Function Op_getLocationList(ByVal r As Request) As XElement
        Dim lbDescription As Boolean = (CInt(r.Arg("ElementFilter")) And 2) <> 0
        Dim loList As New XElement(Ns + "Locations")
        For Each loLocation As XElement In ProjectLocations(r).Elements(Ns + "Location")
            Dim loWire As New XElement(Ns + "Location", loLocation.Attributes())
            If Not lbDescription Then loWire.SetAttributeValue("Description", Nothing)
            loList.Add(loWire)
        Next
        Return New XElement(Ns + "LocationListResponse", loList)
    End Function

    Private Function Op_getLocationList2(ByVal r As Request) As XElement
        Return New XElement(Ns + "LocationList2Response", New XElement(Ns + "Locations", ProjectLocations(r).Elements()))
    End Function

    ''' <summary>
    ''' The spaces the project's locations name, each with its locations; space names and location
    ''' descriptions only when ElementFilter asks for them (2).
    ''' </summary>
    Private Function Op_getSpaceList(ByVal r As Request) As XElement
        Dim lbDescription As Boolean = (CInt(r.Arg("ElementFilter")) And 2) <> 0
        Dim loSpaces As New XElement(Ns + "Spaces")
        For Each loGroup In ProjectLocations(r).Elements(Ns + "Location").Where(Function(l) l.Element(Ns + "SpaceIdentification") IsNot Nothing).GroupBy(Function(l) CStr(l.Element(Ns + "SpaceIdentification").Attribute("Code")))
            Dim loSpace As New XElement(Ns + "SpaceIdentification", loGroup.First().Element(Ns + "SpaceIdentification").Attributes())
            Dim loLocations As New XElement(Ns + "Locations")
            For Each loLocation As XElement In loGroup
                loLocations.Add(New XElement(Ns + "Location", loLocation.Attributes()))
            Next
            If Not lbDescription Then
                loSpace.SetAttributeValue("Name", Nothing)
                loLocations.Elements().Attributes("Description").Remove()
            End If
            loSpace.Add(loLocations)
            loSpaces.Add(loSpace)
        Next
        Return New XElement(Ns + "SpaceListResponse", loSpaces)
    End Function

End Class
