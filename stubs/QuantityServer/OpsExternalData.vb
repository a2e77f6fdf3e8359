' Stand-in for the quantity web service (not the real server): external data per calculation.
' Store: Calculation/ExternalDataList/ExternalData (the wire form plus ParentType and ParentID).
Partial Public Class Server

    Private Shared ReadOnly ParentTypes() As String = {"BUILDINGELEMENT", "COMPONENT", "PROJECT", "PROJECTCALCULATION"}

    ''' <summary>The calculation's entries of the request's parent.</summary>
    Private Function ParentExternalData(ByVal r As Request) As IEnumerable(Of XElement)
        Dim lsType As String = r.Arg("ParentType")
        If Not ParentTypes.Contains(lsType) Then Throw New SoapFault("Unknown parent type " & lsType & ".")
        Return Store(FindCalculation(r.CalculationID), "ExternalDataList").Elements(Ns + "ExternalData").
            Where(Function(e) CStr(e.Attribute("ParentType")) = lsType AndAlso CStr(e.Attribute("ParentID")) = r.Arg("ParentID")).ToList()
    End Function

    Private Function FindExternalData(ByVal r As Request) As XElement
        Dim loEntry As XElement = ParentExternalData(r).FirstOrDefault(Function(e) CStr(e.Attribute("Name")) = r.Arg("Name"))
        If loEntry Is Nothing Then Throw New SoapFault("External data " & r.Arg("Name") & " does not exist.")
        Return loEntry
    End Function

    Private Shared Function ExternalDataWire(ByVal voEntry As XElement, ByVal vWithData As Boolean) As XElement
        Dim loWire As New XElement(Ns + "ExternalData", voEntry.Attributes().Where(Function(a) a.Name <> "ParentType" AndAlso a.Name <> "ParentID"))
        If Not vWithData Then loWire.SetAttributeValue("Data", Nothing)
        Return loWire
    End Function

    ''' <summary>Stores the entry with the session's user and the time, replacing one of the same name.</summary>
    Private Function Op_setExternalData(ByVal r As Request) As XElement
        ParentExternalData(r).Where(Function(e) CStr(e.Attribute("Name")) = r.Arg("Name")).Remove()
        Store(FindCalculation(r.CalculationID), "ExternalDataList").Add(
            New XElement(Ns + "ExternalData",
                         New XAttribute("ParentType", r.Arg("ParentType")),
                         New XAttribute("ParentID", If(r.Arg("ParentID"), "")),
                         New XAttribute("Source", If(r.Arg("SourceName"), "")),
                         New XAttribute("User", r.User),
                         New XAttribute("CreationTime", XmlConvert.ToString(DateTime.UtcNow, XmlDateTimeSerializationMode.Utc)),
                         New XAttribute("Name", If(r.Arg("Name"), "")),
                         New XAttribute("Data", If(r.Arg("Data"), ""))))
        Return New XElement(Ns + "setExternalDataResponse", New XElement(Ns + "Name", r.Arg("Name")))
    End Function

    Private Function Op_getExternalData(ByVal r As Request) As XElement
        Return New XElement(Ns + "getExternalDataResponse", ExternalDataWire(FindExternalData(r), True))
    End Function

    ''' <summary>The parent's entries, with Data only when GetData is true.</summary>
    Private Function Op_getExternalDataList(ByVal r As Request) As XElement
        Dim lbData As Boolean = XmlConvert.ToBoolean(r.Arg("GetData"))
        Return New XElement(Ns + "getExternalDataListResponse",
                            New XElement(Ns + "ExternalDataList", ParentExternalData(r).Select(Function(e) ExternalDataWire(e, lbData))))
    End Function

    Private Function Op_deleteExternalData(ByVal r As Request) As XElement
        FindExternalData(r).Remove()
        Return New XElement(Ns + "deleteExternalDataResponse", New XAttribute("Name", r.Arg("Name")))
    End Function

End Class
