' Holds the cost of an assembly template as a simple cost and a complex cost. CostType records
' which one was loaded.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<ClassInterface(ClassInterfaceType.AutoDual), Guid("9FC6ECE6-0BB4-48AE-961D-AA1A6E77AAA7")>
Public Class tcmCost

    Private proSimpleCost As New tcmSimpleCost
    Private proComplexCost As New tcmComplexCost
    Private _CostType As String = ""

    Friend Sub New()

    End Sub

    Public ReadOnly Property SimpleCost As tcmSimpleCost
        Get
            SimpleCost = proSimpleCost
        End Get
    End Property

    Public ReadOnly Property ComplexCost As tcmComplexCost
        Get
            ComplexCost = proComplexCost
        End Get
    End Property

    Public ReadOnly Property CostType As String
        Get
            CostType = _CostType
        End Get
    End Property

    ''' <summary>
    ''' Only the simple cost is read from the service Cost. When it is present, CostType becomes
    ''' "SIMPLE" and the result comes from tcmSimpleCost.loadFromType. When it is absent, CostType
    ''' stays "" and True is returned.
    ''' </summary>
    Friend Function loadFromType(ByVal voCost As Cost) As Boolean

        Dim loRet As Boolean = True

        If Not IsNothing(voCost.SimpleCost) Then
            _CostType = "SIMPLE"
            loRet = proSimpleCost.loadFromType(voCost.SimpleCost)
        End If

        Return loRet

    End Function

End Class
