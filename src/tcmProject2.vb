' Read-only view of one project returned by the quantity service, covering its identification,
' descriptive codes, flags, element counts, location data, schedule and status list. loadFromType
' is the only code that writes the fields. It copies each plain field the service supplied and
' hands each nested service object to the matching pre-created sub-object's own loadFromType.
' Fields the service leaves as Nothing keep their defaults, so text properties read "" and nested
' objects are never Nothing. tcmProject2 objects are built inside the assembly, one per service
' record, by tcmProjectList2.
Imports System.Runtime.InteropServices

<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("FAAE3E59-F347-4D11-B266-7E3D835FC854")> _
Public Class tcmProject2

    ''' <summary>
    ''' Text fields start as "" rather than Nothing, so callers can read them without a null check.
    ''' </summary>
    Private _ProjectID As String = ""
    ''' <summary>
    ''' Nested objects are created with the project and filled in place, so their properties exist
    ''' even when the service sent no matching section.
    ''' </summary>
    Private _Identification As New tcmProjectIdentification
    Private _ProjectDescription As String = ""
    Private _ProjectClassificationSystem As String = ""
    Private _ProjectType As String = ""
    Private _ProjectBuildingType As String = ""
    Private _AccessRights As String = ""
    Private _IsActive As Boolean
    Private _DefaultLocationCode As String = ""
    Private _UniqueCodes As Boolean
    Private _ProjectGroup As String = ""

    ''' <summary>
    ''' Counts and flags default to 0 and False when the service omits them.
    ''' </summary>
    Private _BuildingElementCount As Integer
    Private _ComponentCount As Integer
    Private _ItemCount As Integer

    Private _MapCoordinates As New tcmMapCoordinates

    Private _PostalAddress As New tcmPostalAddress

    Private _Schedule As New tcmProjectSchedule

    Private _Status As New tcmStatusList

    Friend Sub New()

    End Sub

    Public ReadOnly Property ID() As String
        Get
            Return _ProjectID
        End Get
    End Property

    Public ReadOnly Property Identification() As tcmProjectIdentification
        Get
            Return _Identification
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return _ProjectDescription
        End Get
    End Property

    Public ReadOnly Property ClassificationSystem() As String
        Get
            Return _ProjectClassificationSystem
        End Get
    End Property

    Public ReadOnly Property ProjectType() As String
        Get
            Return _ProjectType
        End Get
    End Property

    Public ReadOnly Property BuildingType() As String
        Get
            Return _ProjectBuildingType
        End Get
    End Property

    Public ReadOnly Property AccessRights() As String
        Get
            Return _AccessRights
        End Get
    End Property

    Public ReadOnly Property IsActive() As Boolean
        Get
            Return _IsActive
        End Get
    End Property

    Public ReadOnly Property DefaultLocationCode() As String
        Get
            Return _DefaultLocationCode
        End Get
    End Property

    Public ReadOnly Property UniqueCodes() As Boolean
        Get
            Return _UniqueCodes
        End Get
    End Property

    Public ReadOnly Property ProjectGroup() As String
        Get
            Return _ProjectGroup
        End Get
    End Property

    Public ReadOnly Property BuildingElementCount() As Integer
        Get
            Return _BuildingElementCount
        End Get
    End Property

    Public ReadOnly Property ComponentCount() As Integer
        Get
            Return _ComponentCount
        End Get
    End Property

    Public ReadOnly Property ItemCount() As Integer
        Get
            Return _ItemCount
        End Get
    End Property

    Public ReadOnly Property MapCoordinates() As tcmMapCoordinates
        Get
            Return _MapCoordinates
        End Get
    End Property

    Public ReadOnly Property PostalAddress() As tcmPostalAddress
        Get
            Return _PostalAddress
        End Get
    End Property


    Public ReadOnly Property Schedule() As tcmProjectSchedule
        Get
            Return _Schedule
        End Get
    End Property

    Public ReadOnly Property Status() As tcmStatusList
        Get
            Return _Status
        End Get
    End Property

    ''' <summary>
    ''' Each field is checked and set independently, so the order of the copies does not matter. The
    ''' result is always True.
    ''' </summary>
    Friend Function loadFromType(ByVal voProject As QuantityService.Project2) As Boolean
        Dim RetValue As Boolean = True

        ' The service ID is converted with ToString, so ID is always text here, whatever type the
        ' service record uses.
        If Not IsNothing(voProject.ID) Then
            _ProjectID = voProject.ID.ToString
        End If

        If Not IsNothing(voProject.Identification) Then
            _Identification.loadFromType(voProject.Identification)
        End If

        If Not IsNothing(voProject.Description) Then
            _ProjectDescription = voProject.Description
        End If

        If Not IsNothing(voProject.ProjectGroup) Then
            _ProjectGroup = voProject.ProjectGroup
        End If

        If Not IsNothing(voProject.ClassificationSystem) Then
            _ProjectClassificationSystem = voProject.ClassificationSystem
        End If

        If Not IsNothing(voProject.ProjectType) Then
            _ProjectType = voProject.ProjectType
        End If

        If Not IsNothing(voProject.BuildingType) Then
            _ProjectBuildingType = voProject.BuildingType
        End If

        ' If a service field is a value type, IsNothing returns False for it and the value is
        ' always copied; the check only skips reference-typed fields.
        If Not IsNothing(voProject.IsActive) Then
            _IsActive = voProject.IsActive
        End If

        If Not IsNothing(voProject.AccessRights) Then
            _AccessRights = voProject.AccessRights
        End If

        If Not IsNothing(voProject.BuildingElementCount) Then
            _BuildingElementCount = voProject.BuildingElementCount
        End If

        If Not IsNothing(voProject.ComponentCount) Then
            _ComponentCount = voProject.ComponentCount
        End If


        If Not IsNothing(voProject.ItemCount) Then
            _ItemCount = voProject.ItemCount
        End If

        If Not IsNothing(voProject.DefaultLocationCode) Then
            _DefaultLocationCode = voProject.DefaultLocationCode
        End If

        If Not IsNothing(voProject.UniqueCodes) Then
            _UniqueCodes = voProject.UniqueCodes
        End If

        ' Address, coordinates, schedule and status each load through their own loadFromType; a
        ' section that is Nothing leaves its empty default in place.
        If Not IsNothing(voProject.PostalAddress) Then
            _PostalAddress.loadFromType(voProject.PostalAddress)
        End If

        If Not IsNothing(voProject.MapCoordinates) Then
            _MapCoordinates.loadFromType(voProject.MapCoordinates)
        End If

        If Not IsNothing(voProject.Schedule) Then
            _Schedule.loadFromType(voProject.Schedule)
        End If

        ' tcmStatusList appends on each load, so loading this project twice would list each status
        ' twice.
        If Not IsNothing(voProject.Status) Then
            _Status.loadFromType(voProject.Status)
        End If

        Return RetValue

    End Function

End Class
