' Wraps a Visual Basic Collection of tcmProject objects built from an array of Project contracts.
' It gives indexed access, a count and For Each enumeration through
' modTCMCommon.SBCollectionEnumerator.
Imports System.Runtime.InteropServices

Imports VelroLio.QuantityService

<GuidAttribute("218A2F33-3F5D-4FE2-A021-FA344EEA43A5")> _
<ClassInterfaceAttribute(ClassInterfaceType.AutoDual)> _
Public Class tcmProjectList
    Implements IEnumerable

    Private prcProjects As New Collection 'Default Collection of tcmProject objects

    Friend Sub New()


    End Sub

    ''' <summary>
    ''' Index goes straight to Collection.Item, so a number selects by 1-based position, and Item(1)
    ''' is the first project loaded. loadFromType adds entries without keys, so looking one up by a
    ''' string key finds nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmProject

        Get

            Return prcProjects.Item(Index)

        End Get

    End Property

    Public Function Count() As Integer

        Count = prcProjects.Count

    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator

        Return New modTCMCommon.SBCollectionEnumerator(prcProjects)

    End Function

    ''' <summary>
    ''' Appends one new tcmProject per contract element in array order and always returns True.
    ''' Existing entries are kept, so a second call adds to the list instead of replacing it.
    ''' </summary>
    Friend Function loadFromType(voProjects() As Project) As Boolean

        Dim loProject As tcmProject
        Dim loService As Project

        loadFromType = True

        For Each loService In voProjects

            loProject = New tcmProject

            loProject.loadFromType(loService)

            Me.prcProjects.Add(loProject)

            loProject = Nothing

        Next

    End Function


End Class
