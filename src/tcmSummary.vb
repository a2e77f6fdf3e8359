' Holds three project dates as XML-formatted text, taken from a service Summary. The values start
' empty and are filled only through loadFromType, which formats each present date with
' ConvertDateToXMLString.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<GuidAttribute("0C830767-838D-477A-9925-C89FEB179D5F")> _
<ClassInterface(ClassInterfaceType.AutoDual)> _
Public Class tcmSummary
    Private _TenderDate As String
    Private _ConstructionStartDate As String
    Private _ConstructionEndDate As String

    Friend Sub New()
        Clear()
    End Sub

    ''' <summary>
    ''' Resets every date to the empty string; the constructor relies on this so the properties
    ''' never return Nothing.
    ''' </summary>
    Private Sub Clear()
        _TenderDate = ""
        _ConstructionStartDate = ""
        _ConstructionEndDate = ""
    End Sub

    Public ReadOnly Property TenderDate() As String
        Get
            TenderDate = _TenderDate
        End Get
    End Property

    Public ReadOnly Property ConstructionStartDate() As String
        Get
            ConstructionStartDate = _ConstructionStartDate
        End Get
    End Property

    Public ReadOnly Property ConstructionEndDate() As String
        Get
            ConstructionEndDate = _ConstructionEndDate
        End Get
    End Property

    ''' <summary>
    ''' Each present date is turned into XML text with no time zone offset, so callers get strings
    ''' rather than DateTime values. A date that is Nothing keeps its earlier text. The result is
    ''' always True.
    ''' </summary>
    Friend Function loadFromType(ByVal voSummary As Summary) As Boolean
        loadFromType = True
        If Not IsNothing(voSummary.TenderDate) Then _TenderDate = ConvertDateToXMLString(voSummary.TenderDate)
        If Not IsNothing(voSummary.ConstructionStartDate) Then _ConstructionStartDate = ConvertDateToXMLString(voSummary.ConstructionStartDate)
        If Not IsNothing(voSummary.ConstructionEndDate) Then _ConstructionEndDate = ConvertDateToXMLString(voSummary.ConstructionEndDate)
    End Function
End Class
