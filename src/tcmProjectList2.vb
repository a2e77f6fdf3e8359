' Read-only, enumerable list of tcmProject2 objects built from an array of service project records
' and indexed like a VB Collection, starting at 1.
Imports System.Runtime.InteropServices

<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("55F92F55-76A6-4F07-8C2F-F02FCA28FCCF")> _
Public Class tcmProjectList2
    Implements IEnumerable

    Private prcProjects As New Collection

    Friend Sub New()

    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmProject2
        Get
            Return prcProjects.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Return prcProjects.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(prcProjects)
    End Function

    ''' <summary>
    ''' Adds one tcmProject2 per record in array order and never clears the list, so repeated calls
    ''' accumulate; a Nothing array throws in For Each. Always returns True.
    ''' </summary>
    Friend Function loadFromType(ByVal voProjects() As QuantityService.Project2) As Boolean
        Dim RetValue As Boolean = True
        Dim loPrj As tcmProject2

        For Each oPrj As QuantityService.Project2 In voProjects
            loPrj = New tcmProject2
            loPrj.loadFromType(oPrj)
            prcProjects.Add(loPrj)
            loPrj = Nothing
        Next

        Return RetValue
    End Function

End Class
