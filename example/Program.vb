Imports VelroLio

' Logs in to a quantity server, prints its version, adds a project with two locations, reads
' them back and logs out. Usage: Example.exe URL USER PASSWORD
Module Program
    ''' <summary>
    ''' Returns the process exit code: 1 when login or addProject reports anything but tcmResultOK,
    ''' 0 otherwise. args must hold at least three entries, or reading args(0) to args(2) throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        Dim loSession As New tcmSession1()
        Dim loResult As tcmResult = loSession.login(args(0), args(1), args(2))
        If loResult.ResultType <> tcmResult.tcmResultType.tcmResultOK Then
            Console.WriteLine("login failed: " & loResult.ErrorMessage.Description)
            Return 1
        End If
        ' The ResultType of the version call is not checked. A Payload of Nothing makes
        ' loVersion.Major throw NullReferenceException, and a payload of another type makes the
        ' cast throw InvalidCastException.
        Dim loVersion As tcmServerVersion = CType(loSession.getVersion(args(0)).Payload, tcmServerVersion)
        Console.WriteLine("server version " & loVersion.Major & "." & loVersion.Minor & "." & loVersion.Patch)

        loResult = loSession.addProject("", "EX-1", "Example project")
        If loResult.ResultType <> tcmResult.tcmResultType.tcmResultOK Then
            Console.WriteLine("addProject failed: " & loResult.ErrorMessage.Description)
            Return 1
        End If
        ' The new project's ID keys both location calls below.
        Dim loProject As tcmProject2 = CType(loResult.Payload, tcmProject2)
        Console.WriteLine("project " & loProject.ID & " " & loProject.Identification.Number)

        Dim loLocations As New tcmLocationList()
        For Each laPair As String() In {New String() {"A1", "Ground floor"}, New String() {"A2", "First floor"}}
            Dim loLocation As New tcmLocation()
            loLocation.Code = laPair(0)
            loLocation.Description = laPair(1)
            loLocations.Add(loLocation)
        Next
        ' Only the outcome is printed. A failed add does not stop the run, so the read-back below
        ' still happens.
        Console.WriteLine("addLocationList: " & loSession.addLocationList(loProject.ID, loLocations).ResultType.ToString())

        loResult = loSession.getLocationList2(loProject.ID)
        Console.WriteLine("getLocationList2: " & loResult.ResultType.ToString())
        If loResult.ResultType = tcmResult.tcmResultType.tcmResultOK Then
            For Each loLocation As tcmLocation In CType(loResult.Payload, tcmLocationList)
                Console.WriteLine("  location " & loLocation.Code & ": " & loLocation.Description)
            Next
        End If
        ' Both early returns skip this call, so only a run that gets past addProject logs out.
        Console.WriteLine("logout: " & loSession.logout().ResultType.ToString())
        Return 0
    End Function
End Module
