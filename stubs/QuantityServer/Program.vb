' Stand-in for the quantity web service (not the real server): starts Server on 127.0.0.1.
' Usage: QuantityServer.exe --port PORT --data FILE [--version 1.0.42]
Module Program
    Function Main(ByVal args() As String) As Integer
        Dim liPort As Integer = 0
        Dim lsData As String = Nothing
        Dim lsVersion As String = Nothing
        For i As Integer = 0 To args.Length - 2
            Select Case args(i)
                Case "--port" : liPort = CInt(args(i + 1))
                Case "--data" : lsData = args(i + 1)
                Case "--version" : lsVersion = args(i + 1)
            End Select
        Next
        If liPort = 0 OrElse lsData Is Nothing Then
            Console.Error.WriteLine("usage: QuantityServer.exe --port PORT --data FILE [--version 1.0.42]")
            Return 2
        End If
        Dim loServer As New Server(liPort, lsData, lsVersion)
        loServer.Start()
        Console.WriteLine("QuantityServer stand-in listening on " & loServer.Url)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
        Return 0
    End Function
End Module
