' Read-only longitude and latitude text, copied from a service MapCoordinates object. The Friend
' constructor means only this assembly creates instances.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<Serializable()> _
<GuidAttribute("49090233-3DBB-45BE-AD29-85AA4B394307")> _
<ClassInterface(ClassInterfaceType.AutoDual)> _
Public Class tcmMapCoordinates
    Private _Longitude As String
    Private _Latitude As String

    Friend Sub New()
        _Longitude = ""
        _Latitude = ""
    End Sub

    Public ReadOnly Property Longitude() As String
        Get
            Longitude = _Longitude
        End Get
    End Property

    Public ReadOnly Property Latitude() As String
        Get
            Latitude = _Latitude
        End Get
    End Property

    ''' <summary>
    ''' A missing coordinate leaves the empty-string default in place. The result is always True.
    ''' </summary>
    Friend Function loadFromType(ByVal voMapCoordinates As MapCoordinates) As Boolean
        loadFromType = True
        If Not IsNothing(voMapCoordinates.Longitude) Then _Longitude = voMapCoordinates.Longitude
        If Not IsNothing(voMapCoordinates.Latitude) Then _Latitude = voMapCoordinates.Latitude
    End Function

End Class
