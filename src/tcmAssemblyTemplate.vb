' Represents a service AssemblyTemplate with identity text, two child flags, and owned sub-objects
' for identification, classification, quantity template, cost, simple and complex cost templates,
' labor template and groups. Every sub-object is created with the template and filled in place by
' loadFromType. loadFromType then links them: it hands the classification's referenced item to the
' identification, and it gives the groups to any complex cost item template that has none. The
' reverse conversion is in tcmAssemblyTemplateList.loadToType, which reads these public
' properties.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<ClassInterface(ClassInterfaceType.AutoDual), Guid("56225459-74B7-4FBD-9A27-F2BD2E72839B")> _
Public Class tcmAssemblyTemplate


    Private _ID As String
    Private _TemporaryID As String
    Private _AssemblyType As String
    Private _Description As String
    Private _HasChildAssemblies As Boolean
    Private _HasChildItems As Boolean

    Private proGroupList As New tcmGroupList
    Private proAssemblyIdentification As New tcmAssemblyIdentification
    Private proClassificationReference As New tcmClassificationReference
    Private proQuantityTemplate As New tcmQuantityTemplate
    Private proCost As New tcmCost
    Private proSimpleCostTemplate As New tcmSimpleCostTemplate
    Private proComplexCostTemplate As New tcmComplexCostTemplate
    Private proLaborTemplate As New tcmLaborTemplate

    ''' <summary>
    ''' Text fields start as "" so that tcmAssemblyTemplateList.loadToType can trim and compare them
    ''' without meeting Nothing.
    ''' </summary>
    Public Sub New()

        _ID = ""
        _TemporaryID = ""
        _AssemblyType = ""
        _Description = ""

    End Sub

    Public Property ID As String
        Get
            ID = _ID
        End Get
        Set(value As String)
            _ID = value
        End Set
    End Property


    Public Property TemporaryID As String
        Get
            TemporaryID = _TemporaryID
        End Get
        Set(value As String)
            _TemporaryID = value
        End Set
    End Property

    Public Property AssemblyType As String
        Get
            AssemblyType = _AssemblyType
        End Get
        Set(value As String)
            _AssemblyType = value
        End Set
    End Property

    Public Property Description As String
        Get
            Description = _Description
        End Get
        Set(value As String)
            _Description = value
        End Set
    End Property

    Public Property Identification As tcmAssemblyIdentification
        Get
            Identification = proAssemblyIdentification
        End Get
        Set(ByVal value As tcmAssemblyIdentification)
            proAssemblyIdentification = value
        End Set
    End Property

    Public Property QuantityTemplate As tcmQuantityTemplate
        Get
            QuantityTemplate = proQuantityTemplate
        End Get
        Set(ByVal value As tcmQuantityTemplate)
            proQuantityTemplate = value
        End Set
    End Property

    ''' <summary>
    ''' Cost, the two cost templates, the labor template and GroupList have getters only. The
    ''' objects created with the template therefore stay in place for the life of the template.
    ''' </summary>
    Public ReadOnly Property Cost As tcmCost
        Get
            Cost = proCost
        End Get
    End Property


    Public ReadOnly Property SimpleCostTemplate As tcmSimpleCostTemplate
        Get
            Return proSimpleCostTemplate
        End Get
    End Property

    Public ReadOnly Property ComplexCostTemplate As tcmComplexCostTemplate
        Get
            Return proComplexCostTemplate
        End Get
    End Property

    Public ReadOnly Property LaborTemplate As tcmLaborTemplate
        Get
            Return proLaborTemplate
        End Get
    End Property


    Public Property ClassificationReference As tcmClassificationReference
        Get
            ClassificationReference = proClassificationReference
        End Get
        Set(ByVal value As tcmClassificationReference)
            proClassificationReference = value
        End Set
    End Property

    Public ReadOnly Property HasChildAssemblies As Boolean
        Get
            HasChildAssemblies = _HasChildAssemblies
        End Get
    End Property

    Public ReadOnly Property HasChildItems As Boolean
        Get
            HasChildItems = _HasChildItems
        End Get
    End Property

    Public ReadOnly Property GroupList As tcmGroupList
        Get
            GroupList = proGroupList
        End Get
    End Property

    ''' <summary>
    ''' Copies every field the service object supplies; a field that is Nothing keeps its current
    ''' value. The ID is turned into text with ToString, and tcmAssemblyTemplateList.loadToType
    ''' turns empty ID text back into 0. The result is True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voAssemblyTemplate As AssemblyTemplate) As Boolean

        Dim loRet As Boolean = True

        If Not IsNothing(voAssemblyTemplate.ID) Then
            _ID = voAssemblyTemplate.ID.ToString
        End If
        If Not IsNothing(voAssemblyTemplate.AssemblyType) Then
            _AssemblyType = voAssemblyTemplate.AssemblyType
        End If
        If Not IsNothing(voAssemblyTemplate.TemporaryID) Then
            _TemporaryID = voAssemblyTemplate.TemporaryID
        End If
        If Not IsNothing(voAssemblyTemplate.HasChildAssemblies) Then
            _HasChildAssemblies = voAssemblyTemplate.HasChildAssemblies
        End If
        If Not IsNothing(voAssemblyTemplate.HasChildItems) Then
            _HasChildItems = voAssemblyTemplate.HasChildItems
        End If
        If Not IsNothing(voAssemblyTemplate.Description) Then
            _Description = voAssemblyTemplate.Description
        End If
        If Not IsNothing(voAssemblyTemplate.AssemblyIdentification) Then
            proAssemblyIdentification.loadFromType(voAssemblyTemplate.AssemblyIdentification)
        End If
        If Not IsNothing(voAssemblyTemplate.ClassificationReference) Then
            proClassificationReference.loadFromType(voAssemblyTemplate.ClassificationReference)
        End If
        If Not IsNothing(voAssemblyTemplate.QuantityTemplate) Then
            proQuantityTemplate.loadFromType(voAssemblyTemplate.QuantityTemplate)
        End If
        If Not IsNothing(voAssemblyTemplate.Cost) Then
            proCost.loadFromType(voAssemblyTemplate.Cost)
        End If
        If Not IsNothing(voAssemblyTemplate.SimpleCostTemplate) Then
            proSimpleCostTemplate.loadFromType(voAssemblyTemplate.SimpleCostTemplate)
        End If
        If Not IsNothing(voAssemblyTemplate.ComplexCostTemplate) Then
            proComplexCostTemplate.loadFromType(voAssemblyTemplate.ComplexCostTemplate)
        End If
        If Not IsNothing(voAssemblyTemplate.LaborTemplate) Then
            proLaborTemplate.loadFromType(voAssemblyTemplate.LaborTemplate)
        End If
        If Not IsNothing(voAssemblyTemplate.Groups) Then
            proGroupList.loadFromType(voAssemblyTemplate.Groups)
        End If

        ' This step must come after both the identification and the classification have loaded, so
        ' the identification receives the referenced item just read. If the input had no
        ' classification, the identification receives whatever the reference already held, which
        ' is Nothing on a fresh object.
        If (Not proClassificationReference Is Nothing) And (Not proAssemblyIdentification Is Nothing) Then
            proAssemblyIdentification.setClass(proClassificationReference.ReferencedItem)
        End If

        ' This step runs after Groups has loaded. Each complex cost item template whose GroupList
        ' is Nothing or empty is given this template's GroupList, and items that already have
        ' groups keep them. For example, with items holding 0, 2 and Nothing groups, the first and
        ' third receive the template's list. Items are addressed by position from 1 to Count.
        If (Not proGroupList Is Nothing) And (Not proComplexCostTemplate Is Nothing) Then
            If Not proComplexCostTemplate.ComplexCostItemTemplateList Is Nothing Then
                For i As Integer = 1 To proComplexCostTemplate.ComplexCostItemTemplateList.Count()
                    If proComplexCostTemplate.ComplexCostItemTemplateList.Item(i).GroupList Is Nothing OrElse proComplexCostTemplate.ComplexCostItemTemplateList.Item(i).GroupList.Count() = 0 Then
                        proComplexCostTemplate.ComplexCostItemTemplateList.Item(i).GroupList = proGroupList
                    End If
                Next
            End If
        End If

        Return loRet

    End Function

End Class
