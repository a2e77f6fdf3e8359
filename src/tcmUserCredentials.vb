''' <summary>
''' The user name and password given to login. A name of the form DOMAIN\user means Windows
''' authentication: the domain and the user part are then sent as HTTP credentials.
''' </summary>
Friend Class tcmUserCredentials
    Private msUserID As String
    Private msPassword As String
    Private msDomain As String
    Private msUserWithoutDomain As String
    Private mbIsWindowsAuth As Boolean

    Friend Sub New()
        InitializeUserCredentials("", "")
    End Sub

    ''' <summary>
    ''' Splits the name at its first backslash; without one, Domain is "" and the user part is the
    ''' whole name.
    ''' </summary>
    Friend Sub InitializeUserCredentials(ByVal UserName As String, ByVal Password As String)
        Dim liPos As Integer

        msUserID = UserName
        msPassword = Password
        msDomain = ""
        msUserWithoutDomain = UserName
        liPos = InStr(UserName, "\")
        mbIsWindowsAuth = (liPos > 0)
        If mbIsWindowsAuth Then
            msDomain = Left(UserName, liPos - 1)
            msUserWithoutDomain = Mid(UserName, liPos + 1)
        End If
    End Sub

    Friend ReadOnly Property UserID() As String
        Get
            UserID = msUserID
        End Get
    End Property

    Friend ReadOnly Property Password() As String
        Get
            Password = msPassword
        End Get
    End Property

    Friend ReadOnly Property Domain() As String
        Get
            Domain = msDomain
        End Get
    End Property

    Friend ReadOnly Property UserWithoutDomain() As String
        Get
            UserWithoutDomain = msUserWithoutDomain
        End Get
    End Property

    Friend ReadOnly Property IsWindowsAuth() As Boolean
        Get
            IsWindowsAuth = mbIsWindowsAuth
        End Get
    End Property

End Class
