' Holds one quantity, made of identifying and unit text plus a multiplier and a numeric value,
' taken from a service record; Value is the only member callers can change. loadFromType fills it.
' loadToType builds a new service record carrying the unit fields and Value.
Imports System.Runtime.InteropServices
<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("BBE1749B-81AA-4E04-A672-FA1DD97790BD")> _
Public Class tcmQuantity

    ''' <summary>
    ''' Text defaults to "" and numbers to 0, which is what callers see for anything loadFromType
    ''' does not copy.
    ''' </summary>
    Private _Code As String = ""
    Private _Name As String = ""
    Private _UnitCode As String = ""
    Private _UnitType As String = ""
    Private _MethodOfMeasurement As String = ""
    Private _Multiplier As Double
    Private _Value As Double

    Public Sub New()

    End Sub

    Public ReadOnly Property Code() As String
        Get
            Return _Code
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property

    Public ReadOnly Property UnitCode() As String
        Get
            Return _UnitCode
        End Get
    End Property

    Public ReadOnly Property UnitType() As String
        Get
            Return _UnitType
        End Get
    End Property

    Public ReadOnly Property MethodOdMeasurement() As String
        Get
            Return _MethodOfMeasurement
        End Get
    End Property

    Public ReadOnly Property Multiplier() As Double
        Get
            Return _Multiplier
        End Get
    End Property

    Public Property Value() As Double
        Get
            Return _Value
        End Get
        Set(ByVal Value As Double)
            _Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies only Name, UnitCode, UnitType and Value, each only when it is not Nothing, so Code,
    ''' MethodOdMeasurement and Multiplier keep their defaults. Always returns True.
    ''' </summary>
    Friend Function loadFromType(ByVal voQuantity As QuantityService.Quantity) As Boolean

        Dim RetValue As Boolean = True

        If Not IsNothing(voQuantity.Name) Then
            _Name = voQuantity.Name
        End If

        If Not IsNothing(voQuantity.UnitCode) Then
            _UnitCode = voQuantity.UnitCode
        End If

        If Not IsNothing(voQuantity.UnitType) Then
            _UnitType = voQuantity.UnitType
        End If

        If Not IsNothing(voQuantity.Value) Then
            _Value = voQuantity.Value
        End If

        Return RetValue
    End Function

    ''' <summary>
    ''' Carries only UnitCode, UnitType and Value, so a Value set through the property after loading
    ''' is what the new record holds.
    ''' </summary>
    Friend Function loadToType() As QuantityService.Quantity
        Dim oResponse As New QuantityService.Quantity

        oResponse.UnitCode = Me.UnitCode
        oResponse.UnitType = Me.UnitType
        oResponse.Value = Me.Value

        Return oResponse
    End Function

End Class
