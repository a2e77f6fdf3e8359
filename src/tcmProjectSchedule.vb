' Holds a project's schedule: tender and construction dates, whether construction is scheduled,
' and who locked or checked out the project and when. loadFromType turns each supplied date into
' text through ConvertDateToXMLString and copies the names and the flag directly. Nothing else
' writes the fields, so the object is read-only to callers. tcmProject2 owns one instance and
' fills it in place.
Imports System.Runtime.InteropServices

<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("CDAA2DB1-7624-4E4F-BB31-354EC1E1B955")> _
Public Class tcmProjectSchedule

    ''' <summary>
    ''' Dates are kept as strings and default to "", so a date the service omits reads as empty
    ''' text.
    ''' </summary>
    Private _TenderDate As String = ""
    Private _ConstructionStartDate As String = ""
    Private _ConstructionEndDate As String = ""
    ''' <summary>
    ''' False unless the service supplies a value.
    ''' </summary>
    Private _ConstructionScheduled As Boolean
    Private _LockedDate As String = ""
    Private _LockedBy As String = ""
    Private _CheckoutDate As String = ""
    Private _CheckoutBy As String = ""

    Public Sub New()

    End Sub

    Public ReadOnly Property TenderDate() As String
        Get
            Return _TenderDate
        End Get
    End Property

    Public ReadOnly Property ConstructionStartDate() As String
        Get
            Return _ConstructionStartDate
        End Get
    End Property


    Public ReadOnly Property ConstructionEndDate() As String
        Get
            Return _ConstructionEndDate
        End Get
    End Property


    Public ReadOnly Property ConstructionScheduled() As Boolean
        Get
            Return _ConstructionScheduled
        End Get
    End Property

    ''''''''''''''''''locked '''''''''''''''''''''''''

    Public ReadOnly Property LockedDate() As String
        Get
            Return _LockedDate
        End Get
    End Property

    Public ReadOnly Property LockedBy() As String
        Get
            Return _LockedBy
        End Get
    End Property

    Public ReadOnly Property CheckoutDate() As String
        Get
            Return _CheckoutDate
        End Get
    End Property

    Public ReadOnly Property CheckoutBy() As String
        Get
            Return _CheckoutBy
        End Get
    End Property

    ''' <summary>
    ''' Each field is checked and set on its own, so a partial schedule leaves the rest at their
    ''' defaults. Always returns True.
    ''' </summary>
    Friend Function loadFromType(ByVal voSchedule As QuantityService.ProjectSchedule) As Boolean

        Dim RetValue As Boolean = True

        ' Dates pass through ConvertDateToXMLString, so the stored text is in whatever form that
        ' helper produces.
        If Not IsNothing(voSchedule.TenderDate) Then
            _TenderDate = ConvertDateToXMLString(voSchedule.TenderDate)
        End If

        If Not IsNothing(voSchedule.ConstructionStartDate) Then
            _ConstructionStartDate = ConvertDateToXMLString(voSchedule.ConstructionStartDate)
        End If

        If Not IsNothing(voSchedule.ConstructionEndDate) Then
            _ConstructionEndDate = ConvertDateToXMLString(voSchedule.ConstructionEndDate)
        End If

        If Not IsNothing(voSchedule.ConstructionScheduled) Then
            _ConstructionScheduled = voSchedule.ConstructionScheduled
        End If

        If Not IsNothing(voSchedule.LockedDate) Then
            _LockedDate = ConvertDateToXMLString(voSchedule.LockedDate)
        End If

        ' LockedBy and CheckoutBy are copied as given, with no conversion, unlike the dates.
        If Not IsNothing(voSchedule.LockedBy) Then
            _LockedBy = voSchedule.LockedBy
        End If

        If Not IsNothing(voSchedule.CheckoutDate) Then
            _CheckoutDate = ConvertDateToXMLString(voSchedule.CheckoutDate)
        End If

        If Not IsNothing(voSchedule.CheckoutBy) Then
            _CheckoutBy = voSchedule.CheckoutBy
        End If

        Return RetValue

    End Function

End Class
