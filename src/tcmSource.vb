' A named source wrapper whose name can be set directly or copied from a service Source object.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<GuidAttribute("D48AC0C4-23BB-45C5-AA3C-EBEE15D1B012")> _
<ClassInterface(ClassInterfaceType.AutoDual)> _
Public Class tcmSource
    Private _Name As String

    Public Sub New()
        _Name = ""
    End Sub
    Public Property Name() As String
        Get
            Name = _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False, unlike the other loaders; tcmSourceList ignores the result. A Nothing name
    ''' keeps the current value.
    ''' </summary>
    Friend Function loadFromType(ByVal voSource As Source) As Boolean
        loadFromType = False
        If Not IsNothing(voSource.Name) Then _Name = voSource.Name
    End Function

End Class
