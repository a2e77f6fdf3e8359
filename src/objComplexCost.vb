Imports System.Runtime.InteropServices
 
#Region "Complex Cost"
' Class to hold a collection of complex table values returned to the caller. Used during processing by the web service and wrapper layers.
<Guid("2B4EC68A-7113-4F52-B4DD-9BF1DDB1BB8D"), _
ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmComplexCost : Implements IEnumerable

    ''' <summary>
    ''' The fixed Guid and the AutoDual interface above are what registered COM clients bind to.
    ''' Reordering, renaming or removing public members changes the interface layout those clients
    ''' rely on.
    ''' </summary>
    Private prcComplexCostItems As New Collection

    ''' <summary>
    ''' The Friend constructor means only code in this assembly can create these objects; outside
    ''' callers only receive filled instances.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Items are stored without keys, so Index only works as a 1-based position. Item(1) is the
    ''' first item and Item(Count) the last; a string key or a position outside that range raises an
    ''' error from Collection.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmComplexCostItem       'Returns a ComplexCostItem based on it's collection Index
        Get
            Item = CType(prcComplexCostItems.Item(Index), tcmComplexCostItem)
        End Get
    End Property

    Public Function Count() As Integer
        Count = prcComplexCostItems.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(prcComplexCostItems)
    End Function
End Class

' Class to hold a single complex Cost values returned to the caller. Used during processing by the web service and wrapper layers.
<Guid("B0213BC2-30E8-40D6-8C77-91F28739D624"), _
ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmComplexCostItem

    ''' <summary>
    ''' Both parts are created empty together with the item and exposed read-only, so callers can
    ''' change their contents but never replace them.
    ''' </summary>
    Private proCostGroup As New tcmCostGroup
    Private proSimpleCost As New tcmSimpleCost

    Friend Sub New()
        MyBase.New()

    End Sub

    Public ReadOnly Property CostGroup() As tcmCostGroup
        Get
            CostGroup = proCostGroup
        End Get
    End Property

    Public ReadOnly Property SimpleCost() As tcmSimpleCost
        Get
            SimpleCost = proSimpleCost
        End Get
    End Property
End Class

' Class to hold a collection of complex table values returned to the caller. Used during processing by the web service and wrapper layers.
<Guid("1ED7290E-E1A2-49C7-9084-40DC450743F6"), _
ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmComplexCostItemTmplList : Implements IEnumerable

    ''' <summary>
    ''' There is no Add, so the only way templates get in is loadFromType.
    ''' </summary>
    Private prcComplexCostItemTemplates As New Collection    'Private collection of ComplexCosts to be returned to the caller

    Friend Sub New()
        MyBase.New()

    End Sub

    Public Function Count() As Integer
        Count = prcComplexCostItemTemplates.Count
    End Function

    Public Function Item(ByVal Index As Object) As tcmComplexCostItemTemplate       'Returns a ComplexCostItem based on it's collection Index
        Item = CType(prcComplexCostItemTemplates.Item(Index), tcmComplexCostItemTemplate)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(prcComplexCostItemTemplates)
    End Function

    ''' <summary>
    ''' Appends rather than replaces, so loading twice into the same list gives every template
    ''' twice. voTemplateList must not be Nothing, since For Each over a null array throws. The
    ''' result is always True.
    ''' </summary>
    Friend Function loadFromType(ByVal voTemplateList() As QuantityService.ComplexCostItemTemplate) As Boolean
        Dim blnSuccess As Boolean = True
        Dim otcmTemplate As tcmComplexCostItemTemplate

        For Each voTemplate As QuantityService.ComplexCostItemTemplate In voTemplateList
            otcmTemplate = New tcmComplexCostItemTemplate
            otcmTemplate.loadFromType(voTemplate)
            prcComplexCostItemTemplates.Add(otcmTemplate)
        Next

        Return blnSuccess
    End Function

    Friend Function loadToType() As QuantityService.ComplexCostItemTemplate()
        Dim voTemplateList() As QuantityService.ComplexCostItemTemplate
        ' Starts at -1 because it is incremented before each store, so the first template lands in
        ' slot 0 and the last in slot Count - 1.
        Dim intIndex As Integer = -1
        ' Sized to Count - 1 because ReDim takes the upper bound, not the length. With 3 templates
        ' the array runs 0 to 2, and with none ReDim(-1) gives an empty array rather than Nothing.
        ReDim voTemplateList(prcComplexCostItemTemplates.Count - 1)

        For Each otcmTemplate As tcmComplexCostItemTemplate In prcComplexCostItemTemplates
            intIndex += 1
            voTemplateList(intIndex) = otcmTemplate.loadToType()
        Next

        Return voTemplateList
    End Function
End Class

' Class to hold a single complex Cost template returned to the caller. Used during processing by the web service and wrapper layers.
<Guid("9CB6384B-2587-4D28-9DB5-0897AF45044E"), _
ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmComplexCostItemTemplate

    Private proCostGroup As New tcmCostGroup
    Private proSimpleCostTemplate As New tcmSimpleCostTemplate
    Private proGroupList As New tcmGroupList

    Friend Sub New()
        MyBase.New()

    End Sub

    Public ReadOnly Property CostGroup() As tcmCostGroup
        Get
            CostGroup = proCostGroup
        End Get
    End Property

    Public ReadOnly Property SimpleCostTemplate() As tcmSimpleCostTemplate
        Get
            SimpleCostTemplate = proSimpleCostTemplate
        End Get
    End Property

    Public Property GroupList() As tcmGroupList
        Get
            GroupList = proGroupList
        End Get
        Set(ByVal Value As tcmGroupList)
            proGroupList = Value
        End Set
    End Property

    ''' <summary>
    ''' Each nested part is loaded only when the service sent it. A missing part leaves the empty
    ''' object created with this template, so callers never see Nothing for these properties.
    ''' </summary>
    Friend Function loadFromType(ByVal voComplexCostItemTemplate As QuantityService.ComplexCostItemTemplate) As Boolean
        Dim blnSuccess As Boolean = True
        If Not IsNothing(voComplexCostItemTemplate.CostGroup) Then
            proCostGroup.loadFromType(voComplexCostItemTemplate.CostGroup)
        End If
        If Not IsNothing(voComplexCostItemTemplate.SimpleCostTemplate) Then
            proSimpleCostTemplate.loadFromType(voComplexCostItemTemplate.SimpleCostTemplate)
        End If

        If Not IsNothing(voComplexCostItemTemplate.Groups) Then
            proGroupList.loadFromType(voComplexCostItemTemplate.Groups)
        End If

        Return blnSuccess
    End Function

    Friend Function loadToType() As QuantityService.ComplexCostItemTemplate
        Dim voComplexCostItemTemplate As New QuantityService.ComplexCostItemTemplate

        If Not IsNothing(proCostGroup) Then
            voComplexCostItemTemplate.CostGroup = proCostGroup.loadToType()
        End If
        If Not IsNothing(proSimpleCostTemplate) Then
            voComplexCostItemTemplate.SimpleCostTemplate = proSimpleCostTemplate.loadToType()
        End If
        If Not IsNothing(proGroupList) Then
            voComplexCostItemTemplate.Groups = proGroupList.loadToType()
        End If

        Return voComplexCostItemTemplate
    End Function

End Class

#End Region

#Region "Cost Group"
' NOT COMPLETELY IMPLEMENTED YET
' Class to hold Cost Groups returned to the caller. Used during processing by the web service and wrapper layers.
<Guid("0CF2FE68-E21F-484E-B58D-E27DDA2D59D2"), _
ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmCostGroup

    ''' <summary>
    ''' Strings start as "" so a field the service leaves out reads as empty text, not Nothing, for
    ''' COM callers.
    ''' </summary>
    Private _Code As String = ""
    Private _Name As String = ""
    Private _Time As Boolean
    Private _EmployerExpensePercent As Double

    Friend Sub New()
        MyBase.New()

    End Sub

    Public ReadOnly Property Code() As String
        Get
            Code = _Code
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Name = _Name
        End Get
    End Property

    Public ReadOnly Property EmployerExpensePercent() As Double
        Get
            EmployerExpensePercent = _EmployerExpensePercent
        End Get
    End Property

    Public ReadOnly Property Time() As Boolean
        Get
            Time = _Time
        End Get
    End Property

    ''' <summary>
    ''' All properties are read-only, so this is the only way values get into a cost group.
    ''' </summary>
    Friend Function loadFromType(ByVal voCostGroup As QuantityService.CostGroup) As Boolean
        Dim blnSuccess As Boolean = True

        If Not IsNothing(voCostGroup.Code) Then
            _Code = voCostGroup.Code
        End If
        If Not IsNothing(voCostGroup.Name) Then
            _Name = voCostGroup.Name
        End If

        If Not IsNothing(voCostGroup.Time) Then
            _Time = voCostGroup.Time
        End If

        If Not IsNothing(voCostGroup.EmployerExpensePercent) Then
            _EmployerExpensePercent = voCostGroup.EmployerExpensePercent
        End If

        Return blnSuccess
    End Function

    Friend Function loadToType() As QuantityService.CostGroup
        Dim voCostGroup As New QuantityService.CostGroup

        With voCostGroup
            .Code = _Code
            .Name = _Name
        End With

        Return voCostGroup
    End Function
End Class

'Class to hold a collection of COst Groups returned to the caller. Used during processing by the web service and wrapper layers.
<Guid("2BD0A548-558B-4AFE-AE30-E7D471ECD4B8"), _
ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmCostGroupList : Implements IEnumerable

    Private prcCostGroups As New Collection                    'Private collection of CostGroups to be returned to the caller

    Friend Sub New()
        MyBase.New()

    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmCostGroup   'Returns a CostGroup based on it's collection Index
        Get
            Item = CType(prcCostGroups.Item(Index), tcmCostGroup)
        End Get
    End Property

    Public Function Count() As Integer
        Count = prcCostGroups.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(prcCostGroups)
    End Function

    ''' <summary>
    ''' The object is stored as given and without a key, so the same instance can be added more than
    ''' once and is found only by position.
    ''' </summary>
    Public Sub Add(ByVal CostGroup As tcmCostGroup)
        prcCostGroups.Add(CostGroup)
    End Sub

    ''' <summary>
    ''' Appends to the groups already held. voCostGroups must not be Nothing, since For Each over a
    ''' null array throws. The result is always True.
    ''' </summary>
    Friend Function loadFromType(ByVal voCostGroups() As QuantityService.CostGroup) As Boolean
        Dim blnSuccess As Boolean = True
        Dim otcmCostGroup As tcmCostGroup

        For Each voCostGroup As QuantityService.CostGroup In voCostGroups
            otcmCostGroup = New tcmCostGroup
            otcmCostGroup.loadFromType(voCostGroup)
            prcCostGroups.Add(otcmCostGroup)
        Next

        Return blnSuccess
    End Function
End Class
#End Region
