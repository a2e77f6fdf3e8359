' Shared helpers for the COM wrapper classes. The module keeps process-wide request, response and
' logging fields and provides SBCollectionEnumerator, which the list classes use to expose their
' inner VB Collection to For Each. It also provides converters that turn case-insensitive text
' into quantity service enum values, and XML formatting helpers for dates and doubles. The
' wrappers call these helpers while copying service objects into their own fields; tcmSummary, for
' example, stores its dates as text made by ConvertDateToXMLString.
Imports System.Web.Services
Imports System.Xml
Imports VelroLio.QuantityService

Module modTCMCommon
    ''' <summary>
    ''' Module fields have one copy for the whole process, so each assignment replaces the previous
    ''' request or response text and no history is kept.
    ''' </summary>
    Public modLastRequest As String
    Public modLastResponse As String
    Public puWriteLog As Boolean
    Public puLogFile As String

    Public Const MY_ERROR_SERVERERROR As Integer = 999999

    Friend Enum tcmServices
        tcmServiceBase
        tcmServiceQuantity
        tcmServiceiLink
    End Enum

    ''' <summary>
    ''' Adapts a 1-based VB Collection to IEnumerator. For a collection of two items, MoveNext
    ''' returns True at positions 1 and 2 and False at position 3.
    ''' </summary>
    Public Class SBCollectionEnumerator
        Implements IEnumerator
        Public _Collection As Collection
        ''' <summary>
        ''' Zero means the enumerator sits before the first item, so the first MoveNext lands on
        ''' index 1.
        ''' </summary>
        Private position As Integer = 0
        Public Sub New(ByVal voCollection As Collection)
            _Collection = voCollection
        End Sub
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            position += 1
            ' Collection indices run from 1 to Count inclusive, which is why the test is <= and
            ' not <.
            Return position <= _Collection.Count
        End Function
        Public Sub Reset() Implements IEnumerator.Reset
            position = 0
        End Sub
        Public ReadOnly Property Current() As Object Implements IEnumerator.Current
            Get
                ' Reading Current before the first MoveNext (position 0) or after the end is out
                ' of range for the Collection. That error is rethrown as the
                ' InvalidOperationException that IEnumerator callers expect in those states.
                Try
                    Return _Collection(position)
                Catch ex As IndexOutOfRangeException
                    Throw New InvalidOperationException
                End Try
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The enum converters below all upper-case their input first, so "component", "Component" and
    ''' "COMPONENT" give the same result. Empty or unrecognised text reaches Case Else and throws an
    ''' Exception whose message repeats the original input.
    ''' </summary>
    Friend Function ReturnParentAssemblyTemplateTypeFromString(ByVal vParentType As String) As ParentAssemblyTemplateTypeEnum
        Select Case UCase$(vParentType)
            Case "COMPONENT"
                Return ParentAssemblyTemplateTypeEnum.COMPONENT
            Case "BUILDINGELEMENT"
                Return ParentAssemblyTemplateTypeEnum.BUILDINGELEMENT
            Case Else
                Throw New Exception(String.Format("'{0}' is not a valid value for ParentAssemblyTemplateTypeEnum.", vParentType))
        End Select
    End Function
    Friend Function ReturnAssemblyTemplateTypeFromString(ByVal vType As String) As AssemblyTemplateTypeEnum
        Select Case UCase$(vType)
            Case "COMPONENT"
                Return AssemblyTemplateTypeEnum.COMPONENT
            Case "BUILDINGELEMENT"
                Return AssemblyTemplateTypeEnum.BUILDINGELEMENT
            Case Else
                Throw New Exception(String.Format("'{0}' is not a valid value for AssemblyTemplateTypeEnum.", vType))
        End Select
    End Function
    Friend Function ReturnAssemblyQuantityTemplateTypeFromString(ByVal vType As String) As AssemblyQuantityTemplateTypeEnum
        Select Case UCase$(vType)
            Case "COMPONENT"
                Return AssemblyQuantityTemplateTypeEnum.COMPONENT
            Case "BUILDINGELEMENT"
                Return AssemblyQuantityTemplateTypeEnum.BUILDINGELEMENT
            Case Else
                Throw New Exception(String.Format("'{0}' is not a valid value for AssemblyQuantityTemplateTypeEnum.", vType))
        End Select
    End Function
    Friend Function ReturnChildItemAssemblyTemplateTypeFromString(ByVal vType As String) As ChildItemAssemblyTemplateTypeEnum
        Select Case UCase$(vType)
            Case "COMPONENT"
                Return ChildItemAssemblyTemplateTypeEnum.COMPONENT
            Case "BUILDINGELEMENT"
                Return ChildItemAssemblyTemplateTypeEnum.BUILDINGELEMENT
            Case Else
                Throw New Exception(String.Format("'{0}' is not a valid value for ChildItemAssemblyTemplateTypeEnum.", vType))
        End Select
    End Function
    ''' <summary>
    ''' Only BUILDINGELEMENT is accepted here; "COMPONENT" throws, unlike the template converters
    ''' above.
    ''' </summary>
    Friend Function ReturnParentAssemblyTypeFromString(ByVal vParentType As String) As ParentAssemblyTypeEnum
        Select Case UCase$(vParentType)
            Case "BUILDINGELEMENT"
                Return ParentAssemblyTypeEnum.BUILDINGELEMENT
            Case Else
                Throw New Exception(String.Format("'{0}' is not a valid value for ParentAssemblyTypeEnum.", vParentType))
        End Select
    End Function
    ''' <summary>
    ''' The case labels come from the enum member names, so the upper-cased input must equal a
    ''' member name. For example, "projectCalculation" becomes "PROJECTCALCULATION" and matches
    ''' PROJECTCALCULATION.
    ''' </summary>
    Friend Function ReturnParentTypeFromString(ByVal vParentType As String) As ParentTypeEnum
        Select Case UCase$(vParentType)
            Case ParentTypeEnum.BUILDINGELEMENT.ToString
                Return ParentTypeEnum.BUILDINGELEMENT
            Case ParentTypeEnum.COMPONENT.ToString
                Return ParentTypeEnum.COMPONENT
            Case ParentTypeEnum.PROJECT.ToString
                Return ParentTypeEnum.PROJECT
            Case ParentTypeEnum.PROJECTCALCULATION.ToString
                Return ParentTypeEnum.PROJECTCALCULATION
            Case Else
                Throw New Exception(String.Format("'{0}' is not a valid value for ParentTypeEnum.", vParentType))
        End Select
    End Function
    Friend Function ReturnSourceNameOperatorFromString(ByVal vSourceNameOperator As String) As SourceNameOperatorEnum
        Select Case UCase$(vSourceNameOperator)
            Case SourceNameOperatorEnum.MATCH.ToString
                Return SourceNameOperatorEnum.MATCH
            Case SourceNameOperatorEnum.STARTSWITH.ToString
                Return SourceNameOperatorEnum.STARTSWITH
            Case Else
                Throw New Exception(String.Format("'{0}' is not a valid value for SourceNameOperatorEnum.", vSourceNameOperator))
        End Select
    End Function
    Friend Function ReturnAssemblyTypeFromString(ByVal vType As String) As AssemblyTypeEnum
        Select Case UCase$(vType)
            Case "COMPONENT"
                Return AssemblyTypeEnum.COMPONENT
            Case "BUILDINGELEMENT"
                Return AssemblyTypeEnum.BUILDINGELEMENT
            Case Else
                Throw New Exception(String.Format("'{0}' is not a valid value for AssemblyTypeEnum.", vType))
        End Select
    End Function
    Friend Function ReturnStatusFilterFromString(ByVal vStatus As String) As StatusFilterEnum
        Select Case UCase(vStatus)
            Case "ALL"
                Return StatusFilterEnum.ALL
            Case "SCHEDULETASKSREADY"
                Return StatusFilterEnum.SCHEDULETASKSREADY
            Case "COSTESTIMATEREADY"
                Return StatusFilterEnum.COSTESTIMATEREADY
            Case Else
                Throw New Exception(String.Format("'{0}' is not a valid value for StatusEnum.", vStatus))
        End Select
    End Function
    ''' <summary>
    ''' SCHEDULING is the only text accepted; every other value throws.
    ''' </summary>
    Friend Function ReturnTaskTypeEnumFromString(ByVal vTaskType As String) As TaskTypeEnum
        Select Case UCase$(vTaskType)
            Case "SCHEDULING"
                Return TaskTypeEnum.SCHEDULING
            Case Else
                Throw New Exception(String.Format("'{0}' is not a valid value for TaskTypeEnum.", vTaskType))
        End Select
    End Function
    ''' <summary>
    ''' Unspecified mode writes the date-time with no time zone offset, whatever the Kind of the
    ''' value.
    ''' </summary>
    Friend Function ConvertDateToXMLString(ByVal voDate As DateTime) As String
        Return XmlConvert.ToString(voDate, XmlDateTimeSerializationMode.Unspecified)
    End Function
    ''' <summary>
    ''' Utc mode converts a local value to UTC before formatting and marks the text with a Z suffix.
    ''' </summary>
    Friend Function ConvertUtcDateToXMLString(ByVal voDate As DateTime) As String
        Return XmlConvert.ToString(voDate, XmlDateTimeSerializationMode.Utc)
    End Function
    ''' <summary>
    ''' XmlConvert formats with invariant rules, so 1.5 is always written as "1.5", even where the
    ''' current culture uses a decimal comma.
    ''' </summary>
    Friend Function ConvertDoubleToXMLString(ByVal vValue As Double) As String
        Return XmlConvert.ToString(vValue)
    End Function
    ''' <summary>
    ''' Blank or whitespace-only text returns Nothing. Text that parses to DateTime.MinValue also
    ''' returns Nothing, so a minimum date and a missing date look the same to callers. Non-blank
    ''' text that is not a valid XML date makes XmlConvert throw.
    ''' </summary>
    Friend Function ConvertXMLStringToNullableDate(ByVal vXMLString As String) As Nullable(Of DateTime)
        If Len((Trim(vXMLString))) <> 0 Then
            ConvertXMLStringToNullableDate = XmlConvert.ToDateTime(vXMLString, XmlDateTimeSerializationMode.Unspecified)
            If ConvertXMLStringToNullableDate.Equals(DateTime.MinValue) Then
                ConvertXMLStringToNullableDate = Nothing
            End If
        Else
            ConvertXMLStringToNullableDate = Nothing
        End If
    End Function
    ''' <summary>
    ''' This version has no null case: for blank input, assigning Nothing to a DateTime gives
    ''' DateTime.MinValue, which is the reverse of the mapping used by the nullable version above.
    ''' </summary>
    Friend Function ConvertXMLStringToDate(ByVal vXMLString As String) As DateTime
        If Len((Trim(vXMLString))) <> 0 Then
            ConvertXMLStringToDate = XmlConvert.ToDateTime(vXMLString, XmlDateTimeSerializationMode.Unspecified)
        Else
            ConvertXMLStringToDate = Nothing
        End If
    End Function
End Module
