' Holds a three-part server version (major, minor, patch), which the service classes compare with
' each method's required version. The parameterless constructor leaves every part at 0. The
' three-argument constructor chains to it and then sets the parts.
Imports System.Runtime.InteropServices

<Guid("C61CC18E-CF11-41CE-B987-9BE32D283416")>
<ClassInterface(ClassInterfaceType.AutoDual)>
Public Class tcmServerVersion

    Private _Major As Int32
    Private _Minor As Int32
    Private _Patch As Int32

    Friend Sub New()
        ' Default Constructor
    End Sub

    Friend Sub New(ByVal vMajor As Int32, ByVal vMinor As Int32, ByVal vPatch As Int32)
        Me.New()
        _Major = vMajor
        _Minor = vMinor
        _Patch = vPatch
    End Sub

    Property Major() As Int32
        Get
            Return _Major
        End Get

        Set(value As Int32)
            _Major = value
        End Set
    End Property

    Property Minor() As Int32
        Get
            Return _Minor
        End Get

        Set(value As Int32)
            _Minor = value
        End Set
    End Property

    Property Patch() As Int32
        Get
            Return _Patch
        End Get

        Set(value As Int32)
            _Patch = value
        End Set
    End Property

    ''' <summary>
    ''' Copies the three parts from the service's version response through the public setters. It
    ''' always returns True, so the return value carries no failure information.
    ''' </summary>
    Friend Function loadFromType(ByVal voVersion As QuantityService.VersionResponse) As Boolean
        Dim lResult As Boolean = True
        Me.Major = voVersion.Major
        Me.Minor = voVersion.Minor
        Me.Patch = voVersion.Patch
        Return lResult
    End Function


End Class
