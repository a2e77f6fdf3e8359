' Stand-in for the quantity web service (not the real server). It answers the SOAP 1.1
' operations that the VelroLio library calls, on 127.0.0.1, keeping everything in memory. Every
' answer is computed from what clients sent earlier and from the data file it was started with.
' The operations are Op_<operation> functions of this class: the session ones here, the rest in
' the Ops*.vb files.
Imports System.Net
Imports System.Reflection

''' <summary>
''' A SOAP fault. Code, when given, goes into the detail as ExceptionInfo Code.
''' </summary>
Public Class SoapFault
    Inherits Exception
    Public ReadOnly Code As String
    Public ReadOnly HttpStatus As Integer

    Public Sub New(ByVal Message As String, Optional ByVal Code As String = Nothing, Optional ByVal HttpStatus As Integer = 500)
        MyBase.New(Message)
        Me.Code = Code
        Me.HttpStatus = HttpStatus
    End Sub
End Class

''' <summary>
''' One request: the operation element and the RequestContext header.
''' </summary>
Public Class Request
    Public Op As String
    Public Body As XElement
    Public SessionID As String
    Public ProjectID As String
    Public CalculationID As String
    ''' <summary>The session's user; Nothing for calls without a session.</summary>
    Public User As String
    ''' <summary>HTTP Basic credentials, when the client sent them.</summary>
    Public AuthUser As String
    Public AuthPassword As String

    ''' <summary>The text of the argument element, or Nothing when it is absent.</summary>
    Public Function Arg(ByVal Name As String) As String
        Dim loEl As XElement = Body.Element(Server.Ns + Name)
        If loEl Is Nothing Then Return Nothing
        Return loEl.Value
    End Function

    Public Function ArgEl(ByVal Name As String) As XElement
        Return Body.Element(Server.Ns + Name)
    End Function

    ''' <summary>The items of an array argument (a wrapper element), empty when absent.</summary>
    Public Function ArgList(ByVal Name As String) As List(Of XElement)
        Dim loEl As XElement = ArgEl(Name)
        If loEl Is Nothing Then Return New List(Of XElement)
        Return loEl.Elements().ToList()
    End Function
End Class

Partial Public Class Server
    Public Shared ReadOnly Ns As XNamespace = "http://www.altalin.com/Schemas/tcmXML_1.0"
    Private Shared ReadOnly SoapNs As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Private ReadOnly moListener As New HttpListener()
    Private moThread As Threading.Thread
    Private ReadOnly moLock As New Object()
    Private ReadOnly miPort As Integer
    Private ReadOnly msVersion As String
    ''' <summary>The data file's root; all stored data is kept under it.</summary>
    Friend ReadOnly Data As XElement
    ''' <summary>Session ID to user name, and the sessions marked expired.</summary>
    Private ReadOnly moSessions As New Dictionary(Of String, String)
    Private ReadOnly moExpired As New HashSet(Of String)
    Private mlNextID As Long

    ''' <summary>Milliseconds each answer waits before it is sent (0: none).</summary>
    Public Property Delay As Integer

    Public Sub New(ByVal Port As Integer, ByVal DataFile As String, Optional ByVal Version As String = Nothing)
        miPort = Port
        Data = XElement.Load(DataFile)
        msVersion = If(Version, CStr(Data.Attribute("Version")))
        If msVersion Is Nothing Then msVersion = "1.0.42"
        ' New IDs continue after the largest numeric ID in the data file.
        mlNextID = 1000
        For Each loAttr As XAttribute In Data.Descendants().Attributes("ID")
            Dim llID As Long
            If Long.TryParse(loAttr.Value, llID) AndAlso llID >= mlNextID Then mlNextID = llID + 1
        Next
        moListener.Prefixes.Add(Url)
    End Sub

    Public ReadOnly Property Url As String
        Get
            Return "http://127.0.0.1:" & miPort & "/"
        End Get
    End Property

    Public Sub Start()
        moListener.Start()
        moThread = New Threading.Thread(AddressOf Listen)
        moThread.IsBackground = True
        moThread.Start()
    End Sub

    Public Sub [Stop]()
        moListener.Close()
    End Sub

    ''' <summary>
    ''' Marks every open session expired: its next call gets ExceptionInfo -100003.
    ''' </summary>
    Public Sub ExpireSessions()
        SyncLock moLock
            For Each lsID As String In moSessions.Keys
                moExpired.Add(lsID)
            Next
        End SyncLock
    End Sub

    ''' <summary>The number of sessions that are open and not expired.</summary>
    Public ReadOnly Property OpenSessions As Integer
        Get
            SyncLock moLock
                Return moSessions.Keys.Where(Function(s) Not moExpired.Contains(s)).Count()
            End SyncLock
        End Get
    End Property

    Private Sub Listen()
        Do While moListener.IsListening
            Dim loContext As HttpListenerContext
            Try
                loContext = moListener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Threading.ThreadPool.QueueUserWorkItem(Sub(state) Answer(loContext))
        Loop
    End Sub

    Private Sub Answer(ByVal voContext As HttpListenerContext)
        Dim lsReply As String
        Dim liStatus As Integer = 200
        Try
            Dim lsBody As String
            Using loReader As New IO.StreamReader(voContext.Request.InputStream, Text.Encoding.UTF8)
                lsBody = loReader.ReadToEnd()
            End Using
            If Delay > 0 Then Threading.Thread.Sleep(Delay)
            Try
                Dim loRequest As Request = ParseRequest(lsBody, voContext.Request.Headers("Authorization"))
                Dim loResult As XElement
                SyncLock moLock
                    loResult = Dispatch(loRequest)
                End SyncLock
                Dim loResponse As New XElement(Ns + (loRequest.Op & "Response"))
                If loResult IsNot Nothing Then
                    loResult.Name = Ns + ResultName(loRequest.Op)
                    loResponse.Add(loResult)
                End If
                lsReply = Envelope(loResponse)
            Catch ex As SoapFault
                liStatus = ex.HttpStatus
                lsReply = Fault(ex.Message, ex.Code)
            Catch ex As Exception
                liStatus = 500
                lsReply = Fault(ex.Message, Nothing)
            End Try
            If liStatus = 401 Then
                voContext.Response.AddHeader("WWW-Authenticate", "Basic realm=""QuantityServer""")
            End If
            voContext.Response.StatusCode = liStatus
            voContext.Response.ContentType = "text/xml; charset=utf-8"
            Dim laBytes() As Byte = New Text.UTF8Encoding(False).GetBytes(lsReply)
            voContext.Response.ContentLength64 = laBytes.Length
            voContext.Response.OutputStream.Write(laBytes, 0, laBytes.Length)
            voContext.Response.Close()
        Catch ex As Exception
            ' The client went away; nothing is left to answer.
        End Try
    End Sub

    Private Function ParseRequest(ByVal vBody As String, ByVal vAuthorization As String) As Request
        Dim loEnvelope As XElement = XElement.Parse(vBody)
        Dim loRequest As New Request()
        loRequest.Body = loEnvelope.Element(SoapNs + "Body").Elements().First()
        loRequest.Op = loRequest.Body.Name.LocalName
        Dim loHeader As XElement = Nothing
        If loEnvelope.Element(SoapNs + "Header") IsNot Nothing Then
            loHeader = loEnvelope.Element(SoapNs + "Header").Element(Ns + "RequestContext")
        End If
        If loHeader IsNot Nothing Then
            loRequest.SessionID = CStr(loHeader.Element(Ns + "SessionID"))
            loRequest.ProjectID = CStr(loHeader.Element(Ns + "Project"))
            loRequest.CalculationID = CStr(loHeader.Element(Ns + "ProjectCalculation"))
        End If
        If vAuthorization IsNot Nothing AndAlso vAuthorization.StartsWith("Basic ") Then
            Dim lsPair As String = Text.Encoding.UTF8.GetString(Convert.FromBase64String(vAuthorization.Substring(6)))
            Dim liColon As Integer = lsPair.IndexOf(":"c)
            If liColon >= 0 Then
                loRequest.AuthUser = lsPair.Substring(0, liColon)
                loRequest.AuthPassword = lsPair.Substring(liColon + 1)
            End If
        End If
        Return loRequest
    End Function

    Private Function Dispatch(ByVal voRequest As Request) As XElement
        Dim loMethod As MethodInfo = Me.GetType().GetMethod("Op_" & voRequest.Op, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If loMethod Is Nothing Then Throw New SoapFault("Unknown operation " & voRequest.Op)
        Select Case voRequest.Op
            Case "getVersion", "createSession", "createSessionWithCredentials", "killSession"
            Case Else
                If voRequest.SessionID Is Nothing OrElse Not moSessions.ContainsKey(voRequest.SessionID) Then
                    Throw New SoapFault("Session does not exist.", "-100002")
                End If
                If moExpired.Contains(voRequest.SessionID) Then
                    Throw New SoapFault("Session expired.", "-100003")
                End If
                voRequest.User = moSessions(voRequest.SessionID)
        End Select
        Try
            Return CType(loMethod.Invoke(Me, New Object() {voRequest}), XElement)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>
    ''' The result element's name: operation & "Result", but for the three that the proxy names
    ''' otherwise.
    ''' </summary>
    Private Shared Function ResultName(ByVal vOp As String) As String
        Select Case vOp
            Case "addAssemblyTemplateList2" : Return "addAssemblyTemplateListResult"
            Case "getScheduleTaskListByLocation" : Return "getTaskListByLocationResult"
            Case "createSessionWithCredentials" : Return "createSessionResult"
        End Select
        Return vOp & "Result"
    End Function

    Private Shared Function Envelope(ByVal voContent As XElement) As String
        Dim loEnvelope As New XElement(SoapNs + "Envelope",
                                       New XAttribute(XNamespace.Xmlns + "soap", SoapNs.NamespaceName),
                                       New XElement(SoapNs + "Body", voContent))
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & loEnvelope.ToString(SaveOptions.DisableFormatting)
    End Function

    Private Shared Function Fault(ByVal vMessage As String, ByVal vCode As String) As String
        Dim loDetail As XElement = Nothing
        If vCode IsNot Nothing Then loDetail = New XElement("detail", New XElement("ExceptionInfo", New XAttribute("Code", vCode)))
        Return Envelope(New XElement(SoapNs + "Fault",
                                     New XElement("faultcode", "soap:Server"),
                                     New XElement("faultstring", vMessage),
                                     loDetail))
    End Function

#Region " Shared helpers of the operations "

    ''' <summary>A new ID, unique within this server.</summary>
    Friend Function NewID() As String
        mlNextID += 1
        Return CStr(mlNextID)
    End Function

    ''' <summary>The child of voParent with this name, created when absent.</summary>
    Friend Function Store(ByVal voParent As XElement, ByVal vName As String) As XElement
        Dim loEl As XElement = voParent.Element(Ns + vName)
        If loEl Is Nothing Then
            loEl = New XElement(Ns + vName)
            voParent.Add(loEl)
        End If
        Return loEl
    End Function

    ''' <summary>A copy of an element under another name, for an answer.</summary>
    Friend Shared Function Wire(ByVal voElement As XElement, ByVal vName As String) As XElement
        Return New XElement(Ns + vName, voElement.Attributes(), voElement.Nodes())
    End Function

    ''' <summary>
    ''' The project's store element (Data/Projects/Project[@ID]); an unknown ID is a fault.
    ''' </summary>
    Friend Function FindProject(ByVal vProjectID As String) As XElement
        Dim loProject As XElement = Store(Data, "Projects").Elements(Ns + "Project").FirstOrDefault(Function(p) CStr(p.Attribute("ID")) = vProjectID)
        If loProject Is Nothing Then Throw New SoapFault("Project " & vProjectID & " does not exist.")
        Return loProject
    End Function

    ''' <summary>
    ''' The store element of a calculation (Project/Calculations/Calculation[@ID]), found through
    ''' every project; an unknown ID is a fault.
    ''' </summary>
    Friend Function FindCalculation(ByVal vCalculationID As String) As XElement
        For Each loProject As XElement In Store(Data, "Projects").Elements(Ns + "Project")
            For Each loCalculation As XElement In Store(loProject, "Calculations").Elements(Ns + "Calculation")
                If CStr(loCalculation.Attribute("ID")) = vCalculationID Then Return loCalculation
            Next
        Next
        Throw New SoapFault("Calculation " & vCalculationID & " does not exist.")
    End Function

#End Region

#Region " Session "

    Private Function Op_getVersion(ByVal r As Request) As XElement
        Dim laParts() As String = msVersion.Split("."c)
        Return New XElement(Ns + "VersionResponse",
                            New XElement(Ns + "Major", laParts(0)),
                            New XElement(Ns + "Minor", laParts(1)),
                            New XElement(Ns + "Patch", laParts(2)))
    End Function

    Private Function OpenSession(ByVal vUser As String, ByVal vPassword As String) As XElement
        Dim loUser As XElement = Store(Data, "Users").Elements(Ns + "User").FirstOrDefault(Function(u) String.Equals(CStr(u.Attribute("Name")), vUser, StringComparison.OrdinalIgnoreCase))
        If loUser Is Nothing OrElse CStr(loUser.Attribute("Password")) <> vPassword Then
            Throw New SoapFault("Login failed: user name or password is not correct.")
        End If
        Dim lsID As String = Guid.NewGuid().ToString()
        moSessions(lsID) = CStr(loUser.Attribute("Name"))
        Return New XElement(Ns + "CreateSessionResponse", New XAttribute("SessionID", lsID))
    End Function

    Private Function Op_createSession(ByVal r As Request) As XElement
        Return OpenSession(r.Arg("UserName"), r.Arg("Password"))
    End Function

    ''' <summary>
    ''' Takes the HTTP Basic credentials (DOMAIN\user); without them the answer is 401 with a
    ''' Basic challenge.
    ''' </summary>
    Private Function Op_createSessionWithCredentials(ByVal r As Request) As XElement
        If r.AuthUser Is Nothing Then Throw New SoapFault("Credentials required.", Nothing, 401)
        Return OpenSession(r.AuthUser, r.AuthPassword)
    End Function

    Private Function Op_killSession(ByVal r As Request) As XElement
        Dim lsID As String = r.Arg("SessionID")
        If lsID Is Nothing OrElse Not moSessions.ContainsKey(lsID) Then Throw New SoapFault("Session does not exist.", "-100002")
        moSessions.Remove(lsID)
        moExpired.Remove(lsID)
        Return Nothing
    End Function

#End Region

End Class
