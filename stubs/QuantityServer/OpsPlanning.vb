' Stand-in for the quantity web service (not the real server): construction planning.
' Store: Project/TaskCompositeList (the schedule tasks, wire form) and Project/ScheduleLock (the lock).
' Data file: TaskTemplates, ScheduleResources, and ScheduleTasks/TaskCompositeList[@ProjectNumber]
' holding a project's tasks until the first setScheduleTaskListByLocation.
Partial Public Class Server

    ''' <summary>The project's tasks, checked out to the session's user.</summary>
    Private Function Op_getScheduleTaskListByLocation(ByVal r As Request) As XElement
        Dim loProject As XElement = FindProject(r.ProjectID)
        Dim loTasks As XElement = loProject.Element(Ns + "TaskCompositeList")
        If loTasks Is Nothing Then
            Dim lsNumber As String = CStr(loProject.Element(Ns + "Project2").Element(Ns + "Identification").Attribute("Number"))
            loTasks = Store(Data, "ScheduleTasks").Elements(Ns + "TaskCompositeList").FirstOrDefault(Function(t) CStr(t.Attribute("ProjectNumber")) = lsNumber)
        End If
        Dim lsNow As String = XmlConvert.ToString(Now, XmlDateTimeSerializationMode.Local)
        Dim loLock As XElement = loProject.Element(Ns + "ScheduleLock")
        If loLock Is Nothing Then
            loLock = New XElement(Ns + "ScheduleLock", New XAttribute("LockedBy", r.User), New XAttribute("LockedDate", lsNow))
            loProject.Add(loLock)
        End If
        loLock.SetAttributeValue("CheckoutBy", r.User)
        loLock.SetAttributeValue("CheckoutDate", lsNow)
        Dim loAnswer As New XElement(Ns + "TaskCompositeList", New XAttribute("CheckoutDate", lsNow))
        If loTasks IsNot Nothing Then loAnswer.Add(loTasks.Elements())
        Return New XElement(Ns + "TaskListByLocationResponse", loAnswer)
    End Function

    ''' <summary>Stores the sent tasks in place of the project's and answers the time stored.</summary>
    Private Function Op_setScheduleTaskListByLocation(ByVal r As Request) As XElement
        Dim loProject As XElement = FindProject(r.ProjectID)
        loProject.Elements(Ns + "TaskCompositeList").Remove()
        loProject.Add(New XElement(Ns + "TaskCompositeList", r.ArgEl("TaskCompositeList").Elements()))
        Return New XElement(Ns + "Date", XmlConvert.ToString(Now, XmlDateTimeSerializationMode.Local))
    End Function

    Private Function Op_clearScheduleLock(ByVal r As Request) As XElement
        FindProject(r.ProjectID).Elements(Ns + "ScheduleLock").Remove()
        Return Nothing
    End Function

    ''' <summary>The locked projects, each with its lock.</summary>
    Private Function Op_getScheduleLockList(ByVal r As Request) As XElement
        Dim loList As New XElement(Ns + "ScheduleLocks")
        For Each loProject As XElement In Store(Data, "Projects").Elements(Ns + "Project")
            Dim loLock As XElement = loProject.Element(Ns + "ScheduleLock")
            If loLock Is Nothing Then Continue For
            Dim loIdentification As XElement = loProject.Element(Ns + "Project2").Element(Ns + "Identification")
            Dim loWire As New XElement(Ns + "ScheduleLock", New XAttribute("ProjectID", CStr(loProject.Attribute("ID"))), loLock.Attributes())
            loWire.SetAttributeValue("ProjectNumber", CStr(loIdentification.Attribute("Number")))
            loWire.SetAttributeValue("ProjectVersion", CStr(loIdentification.Attribute("Version")))
            loWire.SetAttributeValue("ProjectName", CStr(loIdentification.Attribute("Name")))
            loList.Add(loWire)
        Next
        Return New XElement(Ns + "ScheduleLockListResponse", loList)
    End Function

    ''' <summary>The data file's task templates of the task type.</summary>
    Private Function Op_getTaskTemplateLibraryList(ByVal r As Request) As XElement
        FindProject(r.ProjectID)
        Dim lsType As String = r.Arg("TaskType")
        Return New XElement(Ns + "TaskTemplateLibraryListResponse",
                            New XElement(Ns + "TaskTemplates", Store(Data, "TaskTemplates").Elements(Ns + "TaskTemplate").Where(Function(t) CStr(t.Attribute("TaskType")) = lsType)))
    End Function

    Private Function Op_getScheduleResourceLibraryList(ByVal r As Request) As XElement
        FindProject(r.ProjectID)
        Return New XElement(Ns + "ScheduleResourceLibraryListResponse",
                            New XElement(Ns + "Resources", Store(Data, "ScheduleResources").Elements(Ns + "Resource")))
    End Function

End Class
