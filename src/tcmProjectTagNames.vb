' Holds ten editable tag-name labels for a project and carries them both ways between callers and
' the quantity service. loadFromType copies the service's names in, and callers may read or change
' any name through the properties. loadToType then packs the current ten names into a new service
' object. Unlike most classes here, the properties are writable and the constructor is Public, so
' outside code can also create and fill a set itself.
Imports System.Runtime.InteropServices

<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("689D885B-D739-4D2C-A665-FD2D754C6E1E")> _
Public Class tcmProjectTagNames

    ''' <summary>
    ''' No initial value, so a tag name that is never set stays Nothing, and loadToType passes that
    ''' Nothing on to the service object.
    ''' </summary>
    Private _Tag1Name As String
    Private _Tag2Name As String
    Private _Tag3Name As String
    Private _Tag4Name As String
    Private _Tag5Name As String
    Private _Tag6Name As String
    Private _Tag7Name As String
    Private _Tag8Name As String
    Private _Tag9Name As String
    Private _Tag10Name As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Setters store the value as given, with no trimming or length check.
    ''' </summary>
    Public Property Tag1Name() As String
        Get
            Return _Tag1Name
        End Get
        Set(ByVal Value As String)
            _Tag1Name = Value
        End Set
    End Property

    Public Property Tag2Name() As String
        Get
            Return _Tag2Name
        End Get
        Set(ByVal Value As String)
            _Tag2Name = Value
        End Set
    End Property

    Public Property Tag3Name() As String
        Get
            Return _Tag3Name
        End Get
        Set(ByVal Value As String)
            _Tag3Name = Value
        End Set
    End Property

    Public Property Tag4Name() As String
        Get
            Return _Tag4Name
        End Get
        Set(ByVal Value As String)
            _Tag4Name = Value
        End Set
    End Property

    Public Property Tag5Name() As String
        Get
            Return _Tag5Name
        End Get
        Set(ByVal Value As String)
            _Tag5Name = Value
        End Set
    End Property

    Public Property Tag6Name() As String
        Get
            Return _Tag6Name
        End Get
        Set(ByVal Value As String)
            _Tag6Name = Value
        End Set
    End Property

    Public Property Tag7Name() As String
        Get
            Return _Tag7Name
        End Get
        Set(ByVal Value As String)
            _Tag7Name = Value
        End Set
    End Property

    Public Property Tag8Name() As String
        Get
            Return _Tag8Name
        End Get
        Set(ByVal Value As String)
            _Tag8Name = Value
        End Set
    End Property

    Public Property Tag9Name() As String
        Get
            Return _Tag9Name
        End Get
        Set(ByVal Value As String)
            _Tag9Name = Value
        End Set
    End Property

    Public Property Tag10Name() As String
        Get
            Return _Tag10Name
        End Get
        Set(ByVal Value As String)
            _Tag10Name = Value
        End Set
    End Property

    ''' <summary>
    ''' Overwrites only the names the service supplies; a name that is Nothing there keeps whatever
    ''' this object held, including a value a caller set earlier. Always returns True.
    ''' </summary>
    Friend Function loadFromType(ByVal voTagNames As QuantityService.ProjectTagNames) As Boolean
        Dim RetValue As Boolean = True

        ' Tag slots map one to one: each numbered name on the service record fills the same number
        ' here.
        If Not IsNothing(voTagNames.Tag1Name) Then
            _Tag1Name = voTagNames.Tag1Name
        End If

        If Not IsNothing(voTagNames.Tag2Name) Then
            _Tag2Name = voTagNames.Tag2Name
        End If

        If Not IsNothing(voTagNames.Tag3Name) Then
            _Tag3Name = voTagNames.Tag3Name
        End If

        If Not IsNothing(voTagNames.Tag4Name) Then
            _Tag4Name = voTagNames.Tag4Name
        End If

        If Not IsNothing(voTagNames.Tag5Name) Then
            _Tag5Name = voTagNames.Tag5Name
        End If

        If Not IsNothing(voTagNames.Tag6Name) Then
            _Tag6Name = voTagNames.Tag6Name
        End If

        If Not IsNothing(voTagNames.Tag7Name) Then
            _Tag7Name = voTagNames.Tag7Name
        End If

        If Not IsNothing(voTagNames.Tag8Name) Then
            _Tag8Name = voTagNames.Tag8Name
        End If

        If Not IsNothing(voTagNames.Tag9Name) Then
            _Tag9Name = voTagNames.Tag9Name
        End If

        If Not IsNothing(voTagNames.Tag10Name) Then
            _Tag10Name = voTagNames.Tag10Name
        End If

        Return RetValue
    End Function

    ''' <summary>
    ''' Builds a fresh service object from all ten current names on each call, including any that
    ''' are still Nothing, so changes made through the setters after loadFromType are what it
    ''' carries.
    ''' </summary>
    Friend Function loadToType() As QuantityService.ProjectTagNames
        Dim oResponse As New QuantityService.ProjectTagNames

        oResponse.Tag1Name = Me.Tag1Name
        oResponse.Tag2Name = Me.Tag2Name
        oResponse.Tag3Name = Me.Tag3Name
        oResponse.Tag4Name = Me.Tag4Name
        oResponse.Tag5Name = Me.Tag5Name
        oResponse.Tag6Name = Me.Tag6Name
        oResponse.Tag7Name = Me.Tag7Name
        oResponse.Tag8Name = Me.Tag8Name
        oResponse.Tag9Name = Me.Tag9Name
        oResponse.Tag10Name = Me.Tag10Name

        Return oResponse
    End Function

End Class
