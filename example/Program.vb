Imports VelroLio

' Logs in to a quantity server, prints its version, adds a project with two locations, reads
' them back and logs out. Usage: Example.exe URL USER PASSWORD
Module Program
    Function Main(ByVal args() As String) As Integer
        Dim loSession As New tcmSession1()
        Dim loResult As tcmResult = loSession.login(args(0), args(1), args(2))
        If loResult.ResultType <> tcmResult.tcmResultType.tcmResultOK Then
            Console.WriteLine("login failed: " & loResult.ErrorMessage.Description)
            Return 1
        End If
        Dim loVersion As tcmServerVersion = CType(loSession.getVersion(args(0)).Payload, tcmServerVersion)
        Console.WriteLine("server version " & loVersion.Major & "." & loVersion.Minor & "." & loVersion.Patch)
        Console.WriteLine("logout: " & loSession.logout().ResultType.ToString())
        Return 0
    End Function
End Module
