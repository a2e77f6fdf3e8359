' Wraps a session ID string for COM clients. It is readable by anyone, can be set only inside the
' assembly, and is empty rather than Nothing until SetSessionID is called.
Imports System.Runtime.InteropServices

<Guid("7D419D52-028C-494C-A9B6-BACF68F9BA43")>
<ClassInterface(ClassInterfaceType.AutoDual)>
Public Class tcmSessionID
    Inherits System.Object

    Private msSessionID As String

    Friend Sub SetSessionID(ByVal ID As String)
        msSessionID = ID
    End Sub

    ReadOnly Property SessionID() As String
        Get
            Return msSessionID
        End Get
    End Property

    Friend Sub New()
        msSessionID = "" 'Sets the ID to the empty string
    End Sub

End Class
