' A read-only list of tcmUnitDefinition wrappers for COM clients. It has no Add method and a
' Friend constructor, so only loadFromType, run from inside this assembly, fills it.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<GuidAttribute("D5A1EFB3-FA8A-4394-A36C-C8022256E447")> _
<ClassInterface(ClassInterfaceType.AutoDual)> _
Public Class tcmUnitDefinitionList
    Implements System.Collections.IEnumerable
    Private prcUnitDefinitions As New Collection

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Passed straight to Collection.Item; an integer index is 1-based.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index) As tcmUnitDefinition
        Get
            Item = prcUnitDefinitions.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Count = prcUnitDefinitions.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = New SBCollectionEnumerator(prcUnitDefinitions)
    End Function

    ''' <summary>
    ''' Appends one wrapper per service UnitDefinition, keeping the array's order. Calling it again
    ''' adds duplicates, and a Nothing array fails in the For Each.
    ''' </summary>
    Friend Function loadFromType(ByVal voUnits() As UnitDefinition) As Boolean
        Dim oUnit As tcmUnitDefinition

        loadFromType = True
        For Each oType As UnitDefinition In voUnits
            oUnit = New tcmUnitDefinition
            oUnit.loadFromType(oType)
            prcUnitDefinitions.Add(oUnit)
            oUnit = Nothing
        Next
    End Function

End Class
