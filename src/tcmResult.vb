' Carries the outcome of a service call to COM clients: a result type, an error message and an
' untyped payload, all read-only outside the assembly. A new result starts as tcmResultEmpty, the
' enum's default 0, with a fresh tcmErrorMessage.
Imports System.Runtime.InteropServices

<Guid("53EAC5DB-B51C-46C1-91B1-4FC9D906B5BE")>
<ClassInterface(ClassInterfaceType.AutoDual)>
Public Class tcmResult

    Public Enum tcmResultType
        tcmResultError = -1
        tcmResultEmpty = 0
        tcmResultOK = 1
    End Enum

    Private meResultType As tcmResultType
    Private moError As tcmErrorMessage
    Private moPayload As Object

    Friend Sub New()
        moError = New tcmErrorMessage()
    End Sub

    ReadOnly Property ResultType() As tcmResultType
        Get
            Return meResultType
        End Get
    End Property

    ReadOnly Property ErrorMessage() As tcmErrorMessage
        Get
            Return moError
        End Get
    End Property

    ReadOnly Property Payload() As Object
        Get
            Return moPayload
        End Get
    End Property

    Friend Sub SetResultType(ByVal value As tcmResultType)
        meResultType = value
    End Sub

    ''' <summary>
    ''' Setting the payload leaves the result type unchanged. tcmResultOK must be set separately
    ''' through SetResultType.
    ''' </summary>
    Friend Sub setPayload(ByVal ResultPayload As Object)
        moPayload = ResultPayload
    End Sub

    ''' <summary>
    ''' Also switches the type to tcmResultError, so one call reports a failure.
    ''' </summary>
    Friend Sub setErrorMessage(ByVal vError As tcmErrorMessage)
        moError = vError
        meResultType = tcmResultType.tcmResultError
    End Sub

End Class
