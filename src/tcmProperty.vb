' A read-only name/value pair for COM clients. The value is an untyped Object, and it can only be
' changed from inside this assembly through populate or SetValue.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<GuidAttribute("09A72E54-FB88-4431-9635-6357602FFA60")> _
<ClassInterface(ClassInterfaceType.AutoDual)> _
Public Class tcmProperty

    Private _Name As String
    Private _Value As Object

    Friend Sub New()
    End Sub
    Public ReadOnly Property Name() As String
        Get
            Name = _Name
        End Get
    End Property

    Public ReadOnly Property Value() As Object
        Get
            Value = _Value
        End Get
    End Property

    Friend Sub SetValue(ByVal PropertyValue As Object)
        _Value = PropertyValue
    End Sub

    ''' <summary>
    ''' Value is passed ByRef but is only read, so the caller's variable is left unchanged.
    ''' </summary>
    Friend Sub populate(ByVal Name As String, ByRef Value As Object)
        _Name = Name
        _Value = Value
    End Sub
End Class
