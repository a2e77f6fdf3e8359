' Represents one project as a read-only snapshot copied from the service's Project contract.
' Inside the assembly a tcmProject is created with its string attributes set to empty and its
' coordinates, address and summary objects already allocated. loadFromType then overwrites each
' attribute the contract supplies, and the public properties only read those values back. Members
' the contract leaves Nothing keep their defaults: empty text, False or zero, and untouched nested
' objects.
Imports VelroLio.QuantityService

Imports System.Runtime.InteropServices

<GuidAttribute("EF745166-4E27-4895-A541-5A029BBAB745")> _
<ClassInterfaceAttribute(ClassInterfaceType.AutoDual)> _
Public Class tcmProject
    ''' <summary>
    ''' Backing fields for the read-only properties below; after construction only loadFromType
    ''' writes them.
    ''' </summary>
    Private _ProjectID As String
    Private _ProjectNumber As String
    Private _ProjectVersion As String
    Private _ProjectName As String
    Private _ProjectDescription As String
    Private _ProjectCreationDate As String
    Private _ProjectClassificationSystem As String
    Private _ProjectType As String
    Private _ProjectBuildingType As String
    Private _ProjectGroup As String
    Private _AccessRights As String
    Private _IsActive As Boolean
    Private _UniqueCodes As Boolean
    ''' <summary>
    ''' Counts stay 0 unless the contract supplies them.
    ''' </summary>
    Private _BuildingElementCount As Integer
    Private _ComponentCount As Integer
    Private _ItemCount As Integer
    ''' <summary>
    ''' Allocated here and filled in place by loadFromType, so MapCoordinates, PostalAddress and
    ''' Summary return an object even for a project whose contract lacks those parts.
    ''' </summary>
    Private proMapCoordinates As New tcmMapCoordinates
    Private proPostalAddress As New tcmPostalAddress
    Private proSummary As New tcmSummary

    ''' <summary>
    ''' Friend, so only this assembly creates projects. The booleans and counts are not set because
    ''' their defaults are already False and 0.
    ''' </summary>
    Friend Sub New()

        Me._ProjectID = ""
        Me._ProjectNumber = ""
        Me._ProjectVersion = ""
        Me._ProjectName = ""
        Me._ProjectDescription = ""
        Me._ProjectCreationDate = ""
        Me._ProjectClassificationSystem = ""
        Me._ProjectType = ""
        Me._ProjectBuildingType = ""
        Me._AccessRights = ""
        Me._ProjectGroup = ""

    End Sub

#Region " Project Attributes "
    Public ReadOnly Property ID() As String
        Get
            Return Me._ProjectID
        End Get
    End Property

    Public ReadOnly Property Number() As String
        Get
            Return _ProjectNumber
        End Get
    End Property


    Public ReadOnly Property Version() As String
        Get
            Return _ProjectVersion
        End Get
    End Property
    Public ReadOnly Property Name() As String
        Get
            Return _ProjectName
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return _ProjectDescription
        End Get
    End Property

    Public ReadOnly Property CreationDate() As String
        Get
            Return _ProjectCreationDate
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
            Return proMapCoordinates
        End Get
    End Property

    Public ReadOnly Property PostalAddress() As tcmPostalAddress
        Get
            Return proPostalAddress
        End Get
    End Property

    Public ReadOnly Property Summary() As tcmSummary
        Get
            Return proSummary
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Returns True on every path. Nothing is reset first, so calling it twice on one instance
    ''' keeps earlier values for any member the second contract leaves Nothing.
    ''' </summary>
    Friend Function loadFromType(ByVal voProject As Project) As Boolean

        loadFromType = True

        If Not IsNothing(voProject.ID) Then
            ' ToString turns the contract's ID into text, so ID is exposed as a string whatever
            ' its type in the contract.
            Me._ProjectID = voProject.ID.ToString
        End If

        If Not IsNothing(voProject.ProjectNumber) Then
            Me._ProjectNumber = voProject.ProjectNumber
        End If

        If Not IsNothing(voProject.Name) Then
            Me._ProjectName = voProject.Name
        End If

        If Not IsNothing(voProject.Version) Then
            Me._ProjectVersion = voProject.Version
        End If

        If Not IsNothing(voProject.CreationDate) Then
            ' The date is kept as the text produced by modTCMCommon.ConvertDateToXMLString, not as
            ' a date value, matching the string CreationDate property.
            Me._ProjectCreationDate = modTCMCommon.ConvertDateToXMLString(voProject.CreationDate)
        End If

        If Not IsNothing(voProject.ClassificationSystem) Then
            Me._ProjectClassificationSystem = voProject.ClassificationSystem
        End If

        If Not IsNothing(voProject.ProjectType) Then
            Me._ProjectType = voProject.ProjectType
        End If

        If Not IsNothing(voProject.BuildingType) Then
            Me._ProjectBuildingType = voProject.BuildingType
        End If

        If Not IsNothing(voProject.AccessRights) Then
            Me._AccessRights = voProject.AccessRights
        End If

        If Not IsNothing(voProject.IsActive) Then
            Me._IsActive = voProject.IsActive
        End If

        If Not IsNothing(voProject.UniqueCodes) Then
            Me._UniqueCodes = voProject.UniqueCodes
        End If

        If Not IsNothing(voProject.ProjectGroup) Then
            Me._ProjectGroup = voProject.ProjectGroup
        End If

        If Not IsNothing(voProject.BuildingElementCount) Then
            ' CInt narrows the contract count to Integer. If the count is a wider or fractional
            ' numeric type, CInt rounds halves to even (2.5 becomes 2, 3.5 becomes 4) and throws
            ' OverflowException for values outside Integer range.
            Me._BuildingElementCount = CInt(voProject.BuildingElementCount)
        End If

        If Not IsNothing(voProject.ComponentCount) Then
            Me._ComponentCount = CInt(voProject.ComponentCount)
        End If

        If Not IsNothing(voProject.ItemCount) Then
            Me._ItemCount = CInt(voProject.ItemCount)
        End If

        'Fill optional elements in Project contracts
        If Not IsNothing(voProject.Description) Then
            Me._ProjectDescription = voProject.Description
        End If

        ' Summary, address and coordinates each load through their own loadFromType into the
        ' pre-allocated objects. When the contract omits one, that object stays in its freshly
        ' constructed state.
        If Not IsNothing(voProject.Summary) Then
            Me.proSummary.loadFromType(voProject.Summary)
        End If

        If Not IsNothing(voProject.PostalAddress) Then
            Me.proPostalAddress.loadFromType(voProject.PostalAddress)
        End If

        If Not IsNothing(voProject.MapCoordinates) Then
            Me.proMapCoordinates.loadFromType(voProject.MapCoordinates)
        End If

    End Function
End Class
