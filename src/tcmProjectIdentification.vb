' Holds a project's number, version, name and creation date as read-only text, filled from the
' service's identification record by loadFromType; tcmProject2 owns one and fills it in place.
Imports System.Runtime.InteropServices

<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("96729EAC-9B1F-427E-8D3A-BE7FD8A04D30")> _
Public Class tcmProjectIdentification

    Private _Number As String = ""
    Private _Version As String = ""
    Private _Name As String = ""
    Private _CreationDate As String = ""

    Public Sub New()

    End Sub

    Public ReadOnly Property Number() As String
        Get
            Return _Number
        End Get
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return _Version
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property

    Public ReadOnly Property CreationDate() As String
        Get
            Return _CreationDate
        End Get
    End Property

    ''' <summary>
    ''' Copies each supplied value and leaves "" for any that are Nothing. Always returns True.
    ''' </summary>
    Friend Function loadFromType(ByVal voIdentification As QuantityService.ProjectIdentification) As Boolean

        Dim RetValue As Boolean = True

        If Not IsNothing(voIdentification.Number) Then
            _Number = voIdentification.Number
        End If

        If Not IsNothing(voIdentification.Name) Then
            _Name = voIdentification.Name
        End If

        If Not IsNothing(voIdentification.Version) Then
            _Version = voIdentification.Version
        End If

        If Not IsNothing(voIdentification.CreationDate) Then
            ' The creation date is stored as the string ConvertDateToXMLString returns, so callers
            ' receive text, not a Date.
            _CreationDate = ConvertDateToXMLString(voIdentification.CreationDate)
        End If

        Return RetValue

    End Function
End Class
