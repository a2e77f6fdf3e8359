' Read-only unit code, type and name copied from a service UnitDefinition. Each starts as an empty
' string.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<GuidAttribute("48EB54D3-E1CF-46E5-BA62-ADC769C51F52")> _
<ClassInterface(ClassInterfaceType.AutoDual)> _
Public Class tcmUnitDefinition
    Private _UnitCode As String
    Private _UnitType As String
    Private _UnitName As String

    Friend Sub New()
        _UnitCode = ""
        _UnitType = ""
        _UnitName = ""
    End Sub

    Public ReadOnly Property UnitCode() As String
        Get
            UnitCode = _UnitCode
        End Get
    End Property

    Public ReadOnly Property UnitType() As String
        Get
            UnitType = _UnitType
        End Get
    End Property

    Public ReadOnly Property UnitName() As String
        Get
            UnitName = _UnitName
        End Get
    End Property
    ''' <summary>
    ''' Only values that are not Nothing replace the empty-string defaults. The result is always
    ''' True.
    ''' </summary>
    Friend Function loadFromType(ByVal voUnit As UnitDefinition) As Boolean
        loadFromType = True
        If Not IsNothing(voUnit.UnitCode) Then _UnitCode = voUnit.UnitCode
        If Not IsNothing(voUnit.UnitType) Then _UnitType = voUnit.UnitType
        If Not IsNothing(voUnit.UnitName) Then _UnitName = voUnit.UnitName
    End Function
End Class
