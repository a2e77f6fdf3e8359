' Read-only postal address parts copied from a service PostalAddress. Each part starts as an empty
' string and is replaced only when the service supplies a value.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<GuidAttribute("989288CD-CAEA-4F15-A289-8C5DB53547C7")> _
<ClassInterface(ClassInterfaceType.AutoDual)> _
Public Class tcmPostalAddress
    Private _Address As String
    Private _Town As String
    Private _PostalCode As String
    Private _Country As String

    Public ReadOnly Property Address() As String
        Get
            Address = _Address
        End Get
    End Property

    Public ReadOnly Property Town() As String
        Get
            Town = _Town
        End Get
    End Property

    Public ReadOnly Property PostalCode() As String
        Get
            PostalCode = _PostalCode
        End Get
    End Property

    Public ReadOnly Property Country() As String
        Get
            Country = _Country
        End Get
    End Property

    ''' <summary>
    ''' Only parts that are not Nothing are copied, so a partial address keeps "" for the rest. The
    ''' result is always True.
    ''' </summary>
    Friend Function loadFromType(ByVal voAddress As PostalAddress) As Boolean
        loadFromType = True
        If Not IsNothing(voAddress.Address) Then _Address = voAddress.Address
        If Not IsNothing(voAddress.Town) Then _Town = voAddress.Town
        If Not IsNothing(voAddress.PostalCode) Then _PostalCode = voAddress.PostalCode
        If Not IsNothing(voAddress.Country) Then _Country = voAddress.Country
    End Function

    ''' <summary>
    ''' Setting every part to "" means the properties never return Nothing, even before loadFromType
    ''' runs. Because the constructor is Friend, COM clients cannot create an address themselves.
    ''' </summary>
    Friend Sub New()
        _Address = ""
        _Town = ""
        _PostalCode = ""
        _Country = ""
    End Sub
End Class
