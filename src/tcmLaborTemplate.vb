' Carries a labor template's timing and unit values between the quantity service and callers.
' loadFromType copies a service record into the read-only fields. loadToType builds a fresh
' service record from them, so the same four values travel both ways.
Imports System.Runtime.InteropServices

<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("D63548F3-8103-4808-8CD3-49D469C6FB22")> _
Public Class tcmLaborTemplate

    ' local variable(s) to hold property value(s)
    Private _TimePerUnit As Double                     'property value
    Private _TimeUnit As String = "" 'property value
    Private _UnitCode As String = "" 'property value
    Private _UnitType As String = "" 'property value

    Friend Sub New()

    End Sub

    Public ReadOnly Property TimePerUnit() As Double
        Get
            Return _TimePerUnit
        End Get
    End Property

    Public ReadOnly Property TimeUnit() As String
        Get
            Return _TimeUnit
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

    ''' <summary>
    ''' Copies each value that is not Nothing, so omitted text stays "" and TimePerUnit stays 0.
    ''' Always returns True.
    ''' </summary>
    Friend Function loadFromType(ByVal voLaborTemplate As QuantityService.LaborTemplate) As Boolean
        Dim RetValue As Boolean = True

        If Not IsNothing(voLaborTemplate.TimePerUnit) Then
            _TimePerUnit = voLaborTemplate.TimePerUnit
        End If

        If Not IsNothing(voLaborTemplate.UnitType) Then
            _UnitType = voLaborTemplate.UnitType
        End If

        If Not IsNothing(voLaborTemplate.UnitCode) Then
            _UnitCode = voLaborTemplate.UnitCode
        End If

        If Not IsNothing(voLaborTemplate.TimeUnit) Then
            _TimeUnit = voLaborTemplate.TimeUnit
        End If

        Return RetValue
    End Function

    ''' <summary>
    ''' Returns a new service object on each call, filled from the current property values, the
    ''' reverse of loadFromType.
    ''' </summary>
    Friend Function loadToType() As QuantityService.LaborTemplate
        Dim oResponse As New QuantityService.LaborTemplate

        oResponse.TimePerUnit = Me.TimePerUnit
        oResponse.UnitType = Me.UnitType
        oResponse.UnitCode = Me.UnitCode
        oResponse.TimeUnit = Me.TimeUnit

        Return oResponse
    End Function

End Class
