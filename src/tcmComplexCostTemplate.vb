' Wraps a list of complex cost item templates and converts a service ComplexCostTemplate in both
' directions by handing the work to that list.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<ClassInterface(ClassInterfaceType.AutoDual), Guid("D1F7E778-A892-4B51-91E1-FB595A6AB14B")> _
Public Class tcmComplexCostTemplate

    Private proComplexCostItemTemplateList As New tcmComplexCostItemTmplList

    Friend Sub New()

    End Sub

    Public ReadOnly Property ComplexCostItemTemplateList As tcmComplexCostItemTmplList
        Get
            Return proComplexCostItemTemplateList
        End Get
    End Property

    ''' <summary>
    ''' A Nothing template leaves the list unchanged. Otherwise its item templates are passed to the
    ''' list's loadFromType. The result is True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voComplexCostTemplate As ComplexCostTemplate) As Boolean

        Dim loRet As Boolean = True

        If Not IsNothing(voComplexCostTemplate) Then
            proComplexCostItemTemplateList.loadFromType(voComplexCostTemplate.ComplexCostItemTemplates)
        End If

        Return loRet

    End Function

    ''' <summary>
    ''' Always returns a new service object, with its item templates filled from the list.
    ''' </summary>
    Friend Function loadToType() As ComplexCostTemplate

        Dim loRet As New ComplexCostTemplate

        If Not IsNothing(proComplexCostItemTemplateList) Then
            loRet.ComplexCostItemTemplates = proComplexCostItemTemplateList.loadToType
        End If


        Return loRet

    End Function

End Class
