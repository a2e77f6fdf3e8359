' Holds assembly composites in a VB Collection. On load, each service AssemblyComposite is wrapped
' in a new tcmAssemblyComposite, and the list exposes them to .NET and COM callers by index and by
' enumeration.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<ClassInterface(ClassInterfaceType.AutoDual), Guid("C1227EDE-6512-40AF-BCB1-CFAF1F8BA71C")> _
Public Class tcmAssemblyCompositeList
    Implements Collections.IEnumerable


    Private prcAssemblyComposites As New Collection

    Friend Sub New()

    End Sub

    ''' <summary>
    ''' Index is untyped and goes straight to Collection.Item, which counts from 1. Position 0, or
    ''' any position past Count, raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index) As tcmAssemblyComposite
        Get
            Item = prcAssemblyComposites.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer

        Count = prcAssemblyComposites.Count

    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator _
                          Implements System.Collections.IEnumerable.GetEnumerator

        GetEnumerator = New SBCollectionEnumerator(prcAssemblyComposites)

    End Function

    ''' <summary>
    ''' Appends one wrapper per input element and never clears the list, so loading twice keeps both
    ''' sets. The array must not be Nothing, because For Each would throw on it.
    ''' </summary>
    Friend Function loadFromType(ByVal voAssemblyComposites() As AssemblyComposite) As Boolean

        Dim loRet As Boolean = True
        Dim clsAsbCmp As AssemblyComposite
        For Each clsAsbCmp In voAssemblyComposites
            Dim loAsbCmp As New tcmAssemblyComposite
            loAsbCmp.loadFromType(clsAsbCmp)
            Me.prcAssemblyComposites.Add(loAsbCmp)
        Next

        Return loRet

    End Function


End Class
