' A read-only view of a service SimpleCost: a numeric value plus value-type, unit and currency
' text. Its fields can be set only through loadFromType, which the Friend constructor and members
' keep inside this assembly.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<ClassInterface(ClassInterfaceType.AutoDual), Guid("5A66783C-1D9E-436D-9C9C-9B70FDCA4378")>
Public Class tcmSimpleCost

    Private _Value As Double
    ''' <summary>
    ''' Text fields start as "", so readers never get Nothing before a load.
    ''' </summary>
    Private _ValueType As String = ""
    Private _Unit As String = ""
    Private _CostCurrency As String = ""

    Friend Sub New()

    End Sub

    Public ReadOnly Property Value As Double
        Get
            Value = _Value
        End Get
    End Property

    Public ReadOnly Property ValueType As String
        Get
            ValueType = _ValueType
        End Get
    End Property

    Public ReadOnly Property Unit As String
        Get
            Unit = _Unit
        End Get
    End Property

    Public ReadOnly Property CostCurrency As String
        Get
            CostCurrency = _CostCurrency
        End Get
    End Property

    ''' <summary>
    ''' Copies Value, ValueType and CostCurrency when each is present. Unit is not read here, so it
    ''' stays "". The result is True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voSimpleCost As SimpleCost) As Boolean

        Dim loRet As Boolean = True
        If Not IsNothing(voSimpleCost.Value) Then
            _Value = voSimpleCost.Value
        End If
        If Not IsNothing(voSimpleCost.ValueType) Then
            _ValueType = voSimpleCost.ValueType
        End If
        If Not IsNothing(voSimpleCost.CostCurrency) Then
            _CostCurrency = voSimpleCost.CostCurrency
        End If
        Return loRet

    End Function

End Class
