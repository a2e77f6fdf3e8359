' Holds the total and used counts of active projects taken from a quantity-service response; the
' Friend constructor means only this assembly creates it, and outside code can only read the
' counts.
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization


<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("ED7ACA6F-EFC4-4E7F-94DE-A8D94D23B772")> _
Public Class tcmActiveProjects

    Private _Total As Integer
    Private _Used As Integer

    Friend Sub New()

    End Sub

    Public ReadOnly Property Total() As Integer
        Get
            Return _Total
        End Get
    End Property

    Public ReadOnly Property Used() As Integer
        Get
            Return _Used
        End Get
    End Property

    ''' <summary>
    ''' Copies each count unless it is Nothing, so an omitted count stays 0; RetValue never changes,
    ''' so this always returns True.
    ''' </summary>
    Friend Function loadFromType(ByVal voItem As QuantityService.getNrOfActiveProjectsResponse) As Boolean

        Dim RetValue As Boolean = True

        If Not IsNothing(voItem.Total) Then
            _Total = voItem.Total
        End If

        If Not IsNothing(voItem.Used) Then
            _Used = voItem.Used
        End If

        Return RetValue
    End Function

End Class
