' An ordered list of tcmLocation wrappers backed by a VB Collection. SBCollectionEnumerator makes
' it usable in For Each. It fills itself from, and converts back to, arrays of service Location
' objects.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<GuidAttribute("5DA578A5-B2F0-4600-B77B-32C995772166")> _
<ClassInterface(ClassInterfaceType.AutoDual)> _
Public Class tcmLocationList
    Implements System.Collections.IEnumerable
    Private prcLocations As New Collection

    Public Sub New()
    End Sub
    ''' <summary>
    ''' The index is untyped and is passed straight to Collection.Item. An integer is a 1-based
    ''' position; the first location is Item(1).
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index) As tcmLocation
        Get
            Item = prcLocations.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Count = prcLocations.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = New SBCollectionEnumerator(prcLocations)
    End Function

    Public Sub Add(ByVal Location As tcmLocation)
        prcLocations.Add(Location)
    End Sub

    ''' <summary>
    ''' Appends to what is already held, so calling this twice with the same array doubles the list.
    ''' A Nothing array fails in the For Each.
    ''' </summary>
    Friend Function loadFromType(ByVal voLocations() As Location) As Boolean
        Dim oLocation As tcmLocation

        loadFromType = True
        For Each oType As Location In voLocations
            oLocation = New tcmLocation
            oLocation.loadFromType(oType)
            prcLocations.Add(oLocation)
            oLocation = Nothing
        Next
    End Function

    ''' <summary>
    ''' The array is sized to Count - 1, so an empty list gives a zero-length array. liIndex starts
    ''' at -1 so the first location is stored at index 0.
    ''' </summary>
    Friend Function loadToType() As Location()
        Dim liIndex As Integer = -1
        Dim loRet(prcLocations.Count - 1) As Location

        For Each poLocation As tcmLocation In prcLocations
            liIndex = liIndex + 1
            loRet(liIndex) = poLocation.loadToType
        Next
        Return loRet
    End Function
End Class
