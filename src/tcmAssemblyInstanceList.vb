' An ordered list of tcmAssemblyInstance objects backed by a VB Collection. It converts whole
' arrays of service AssemblyInstance objects in both directions and hands each element to
' tcmAssemblyInstance.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<ClassInterface(ClassInterfaceType.AutoDual), _
 Guid("2963B5A1-2CEA-4A31-90C8-0E1AA586C287")> _
Public Class tcmAssemblyInstanceList
    Implements Collections.IEnumerable


    Private prcAssemblyInstances As New Collection

    Default Public ReadOnly Property Item(ByVal Index) As tcmAssemblyInstance
        Get
            Item = prcAssemblyInstances.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Count = prcAssemblyInstances.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator _
                            Implements System.Collections.IEnumerable.GetEnumerator


        GetEnumerator = New SBCollectionEnumerator(prcAssemblyInstances)

    End Function

    Public Sub Add(ByVal AssemblyInstance As tcmAssemblyInstance)
        prcAssemblyInstances.Add(AssemblyInstance)
    End Sub

    ''' <summary>
    ''' Appends one new wrapper per element and keeps any existing entries. The array must not be
    ''' Nothing; tcmAssemblyInstance checks this before it calls.
    ''' </summary>
    Friend Function loadFromType(ByVal voAssemblyInstances() As AssemblyInstance) As Boolean

        Dim loRet As Boolean = True
        Dim clsAssInst As AssemblyInstance
        For Each clsAssInst In voAssemblyInstances
            Dim loAssInst As New tcmAssemblyInstance
            loAssInst.loadFromType(clsAssInst)
            Me.prcAssemblyInstances.Add(loAssInst)
        Next

        Return loRet

    End Function

    ''' <summary>
    ''' The array is given an upper bound of Count - 1 and is filled in collection order by a
    ''' counter that starts at -1. With 3 items, i takes 0, 1 and 2. An empty list gives a
    ''' zero-length array, not Nothing.
    ''' </summary>
    Friend Function loadToType() As AssemblyInstance()

        Dim i As Integer = -1
        Dim loRet(prcAssemblyInstances.Count - 1) As AssemblyInstance

        For Each clsAssInst As tcmAssemblyInstance In prcAssemblyInstances
            i = i + 1
            loRet(i) = clsAssInst.loadToType
        Next

        Return loRet

    End Function

End Class
