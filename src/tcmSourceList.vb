' An ordered list of tcmSource wrappers held in a VB Collection and enumerated through
' SBCollectionEnumerator. It is filled either one item at a time with Add or in bulk from a
' service Source array.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<GuidAttribute("BDAEF8CC-EBF8-4649-9CD6-FC1BB0C82125")> _
<ClassInterface(ClassInterfaceType.AutoDual)> _
Public Class tcmSourceList
    Implements System.Collections.IEnumerable
    Private prcSources As New Collection

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Passed straight to Collection.Item; an integer index is 1-based.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index) As tcmSource
        Get
            Item = prcSources.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Count = prcSources.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = New SBCollectionEnumerator(prcSources)
    End Function

    Public Sub Add(ByVal Source As tcmSource)
        prcSources.Add(Source)
    End Sub

    ''' <summary>
    ''' Appends a new wrapper for each element rather than clearing the list first. A Nothing array
    ''' fails in the For Each.
    ''' </summary>
    Friend Function loadFromType(ByVal voSources() As Source) As Boolean
        Dim oSource As tcmSource

        loadFromType = True
        For Each oType As Source In voSources
            oSource = New tcmSource
            oSource.loadFromType(oType)
            prcSources.Add(oSource)
            oSource = Nothing
        Next
    End Function

End Class
