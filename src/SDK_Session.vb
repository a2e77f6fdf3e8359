''' <summary>
''' Values shared by every session of this component.
''' </summary>
Module SDK_Session
    ''' <summary>
    ''' The installation path given to New tcmSession1(InstallationPath).
    ''' </summary>
    Public strComponentPath As String
End Module
