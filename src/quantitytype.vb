''' <summary>
''' Wraps the QuantityService data types in COM-visible classes, each with a fixed GUID and an
''' AutoDual class interface so COM clients can bind to its members. Each wrapper keeps its values
''' in private fields. Its loadFromType copies the service object's values in, skipping any member
''' that is Nothing so that the field keeps its current value. Where a class has loadToType, that
''' method builds a fresh service object from the fields. The list classes keep wrappers in a VB
''' Collection: they create one wrapper per array element, call its loadFromType, and expose Item,
''' Count and enumeration through SBCollectionEnumerator. tcmItemTemplate composes the single-value
''' wrappers and a tcmGroupList, handing each nested service object to the matching wrapper's
''' loadFromType.
''' </summary>
<System.Runtime.InteropServices.Guid("FA23FE9C-9680-4FC4-A801-192AF697F546")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmQuantityTemplate
    ''' <summary>
    ''' Factor = UnitCode / Simple
    ''' </summary>
    Private _Factor As Double
    Private _Name As String = ""
    Private _UnitCode As String = ""
    Private _UnitType As String = ""

    ''' <summary>
    ''' Unlike most wrapper values this is writable, so a client can change it before loadToType
    ''' copies it into a new service object.
    ''' </summary>
    Public Property Factor() As Double
        Get
            Return _Factor
        End Get
        Set(ByVal value As Double)
            _Factor = value
        End Set
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property

    ''' <summary>
    ''' Writable like Factor and UnitType, so edits made here appear in the object that loadToType
    ''' builds.
    ''' </summary>
    Public Property UnitCode() As String
        Get
            Return _UnitCode
        End Get
        Set(ByVal value As String)
            _UnitCode = value
        End Set
    End Property

    Public Property UnitType() As String
        Get
            Return _UnitType
        End Get
        Set(ByVal value As String)
            _UnitType = value
        End Set
    End Property

    ''' <summary>
    ''' Copies UnitCode, UnitType and Factor from the service object. A member that is Nothing
    ''' leaves the field at its current value, so a second call only overwrites what the new object
    ''' supplies. The members are checked for Nothing, not the argument itself. The result is True
    ''' on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voQuantityTemplate As QuantityService.QuantityTemplate) As Boolean
        Dim vbReturnValue As Boolean = True

        If Not IsNothing(voQuantityTemplate.Factor) Then _Factor = voQuantityTemplate.Factor
        If Not IsNothing(voQuantityTemplate.UnitCode) Then _UnitCode = voQuantityTemplate.UnitCode
        If Not IsNothing(voQuantityTemplate.UnitType) Then _UnitType = voQuantityTemplate.UnitType

        Return vbReturnValue
    End Function

    ''' <summary>
    ''' Builds a new service object on each call from the three fields. Before anything is loaded,
    ''' it carries empty strings for UnitCode and UnitType and a Factor of 0.
    ''' </summary>
    Friend Function loadToType() As QuantityService.QuantityTemplate
        Dim voQuantityTemplate As QuantityService.QuantityTemplate = New QuantityService.QuantityTemplate()

        voQuantityTemplate.UnitCode = _UnitCode
        voQuantityTemplate.UnitType = _UnitType
        voQuantityTemplate.Factor = _Factor

        Return voQuantityTemplate
    End Function
End Class

''' <summary>
''' Read-only mirror of the service's simple cost template. Its values change only through
''' loadFromType, and loadToType copies all five back into a new service object.
''' </summary>
<System.Runtime.InteropServices.Guid("D269D775-4C82-4F51-A073-6D7A1DE15C78")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmSimpleCostTemplate
    Private _BasedOnQuantity As Double
    Private _CostPerUnit As Double
    Private _UnitType As String = ""
    Private _UnitCode As String = ""
    Private _CostCurrency As String = ""

    Public ReadOnly Property BasedOnQuantity() As Double
        Get
            Return _BasedOnQuantity
        End Get
    End Property

    Public ReadOnly Property CostPerUnit() As Double
        Get
            Return _CostPerUnit
        End Get
    End Property

    Public ReadOnly Property UnitType() As String
        Get
            Return _UnitType
        End Get
    End Property

    Public ReadOnly Property UnitCode() As String
        Get
            Return _UnitCode
        End Get
    End Property

    Public ReadOnly Property CostCurrency() As String
        Get
            Return _CostCurrency
        End Get
    End Property

    ''' <summary>
    ''' Copies the five values and keeps the existing one wherever the service member is Nothing;
    ''' for a fresh wrapper that is an empty string or 0. Returns True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voSimpleCostTemplate As QuantityService.SimpleCostTemplate) As Boolean
        Dim vbReturnValue As Boolean = True

        If Not IsNothing(voSimpleCostTemplate.BasedOnQuantity) Then _BasedOnQuantity = voSimpleCostTemplate.BasedOnQuantity
        If Not IsNothing(voSimpleCostTemplate.CostPerUnit) Then _CostPerUnit = voSimpleCostTemplate.CostPerUnit
        If Not IsNothing(voSimpleCostTemplate.UnitType) Then _UnitType = voSimpleCostTemplate.UnitType
        If Not IsNothing(voSimpleCostTemplate.UnitCode) Then _UnitCode = voSimpleCostTemplate.UnitCode
        If Not IsNothing(voSimpleCostTemplate.CostCurrency) Then _CostCurrency = voSimpleCostTemplate.CostCurrency

        Return vbReturnValue
    End Function

    ''' <summary>
    ''' Each call yields a new service object. A wrapper that was never loaded produces CostPerUnit
    ''' 0, BasedOnQuantity 0 and three empty strings.
    ''' </summary>
    Friend Function loadToType() As QuantityService.SimpleCostTemplate
        Dim voSimpleCostTemplate As QuantityService.SimpleCostTemplate = New QuantityService.SimpleCostTemplate()

        voSimpleCostTemplate.CostPerUnit = _CostPerUnit
        voSimpleCostTemplate.CostCurrency = _CostCurrency
        voSimpleCostTemplate.UnitCode = _UnitCode
        voSimpleCostTemplate.UnitType = _UnitType
        voSimpleCostTemplate.BasedOnQuantity = _BasedOnQuantity

        Return voSimpleCostTemplate
    End Function
End Class

''' <summary>
''' Keeps the calculation ID as a string. loadFromType formats it with ToString, and loadToType
''' parses it back to Int32 before assigning it.
''' </summary>
<System.Runtime.InteropServices.Guid("3F194F3D-66C1-4685-B383-0B9D224E8691")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmCalculation
    Private _CalculationID As String = ""
    Private _CalculationName As String = ""
    Private _CalculationCode As String = ""
    Private _CalculationDescription As String = ""

    ''' <summary>
    ''' The Friend constructor keeps creation inside this assembly, for example in
    ''' tcmCalculationList.loadFromType.
    ''' </summary>
    Friend Sub New()
    End Sub

    Public ReadOnly Property ID() As String
        Get
            Return _CalculationID
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return _CalculationName
        End Get
    End Property

    Public ReadOnly Property Code() As String
        Get
            Return _CalculationCode
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return _CalculationDescription
        End Get
    End Property

    ''' <summary>
    ''' ID is converted with ToString, so a service ID of 42 is stored as "42". Name, Code and
    ''' Description are copied as they are when not Nothing. Returns True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voCalculation As QuantityService.Calculation) As Boolean
        Dim vbReturnValue As Boolean = True

        If Not IsNothing(voCalculation.ID) Then _CalculationID = voCalculation.ID.ToString()
        If Not IsNothing(voCalculation.Name) Then _CalculationName = voCalculation.Name
        If Not IsNothing(voCalculation.Code) Then _CalculationCode = voCalculation.Code
        If Not IsNothing(voCalculation.Description) Then _CalculationDescription = voCalculation.Description

        Return vbReturnValue
    End Function

    Friend Function loadToType() As QuantityService.Calculation
        Dim voCalculation As QuantityService.Calculation
        voCalculation = New QuantityService.Calculation()

        ' Int32.TryParse decides whether the ID is sent. "42" parses to 42 and is assigned. An
        ' empty ID, "4.5" or "99999999999" fails to parse, and the new object's ID is left at its
        ' default.
        Dim liCalculationID As Int32
        If Int32.TryParse(ID, liCalculationID) Then
            voCalculation.ID = liCalculationID
        End If
        ' Reads through the public read-only properties, which return the same fields that
        ' loadFromType filled.
        voCalculation.Code = Code
        voCalculation.Name = Name
        voCalculation.Description = Description

        Return voCalculation
    End Function
End Class

''' <summary>
''' Read-only collection of tcmCalculation wrappers filled from a service array. The Friend
''' constructor keeps creation inside this assembly.
''' </summary>
<System.Runtime.InteropServices.Guid("D159BAC7-502F-47AA-8BA6-186D6845412E")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmCalculationList
    Implements IEnumerable
    ''' <summary>
    ''' In a VB Collection, positions start at 1. Entries here are added without keys, so lookups
    ''' are by position.
    ''' </summary>
    Private prcCalculations As New Collection

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Index goes straight to Collection.Item. An index of 1 returns the first calculation, and a
    ''' position outside 1..Count raises an exception.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmCalculation
        Get
            Item = prcCalculations.Item(Index)
        End Get
    End Property

    ''' <summary>
    ''' Number of wrappers added so far; it grows with each loadFromType call.
    ''' </summary>
    Public Function Count() As Integer
        Count = prcCalculations.Count
    End Function

    ''' <summary>
    ''' Enumeration is built over the same Collection, so For Each walks the wrappers held in
    ''' prcCalculations.
    ''' </summary>
    Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(prcCalculations)
    End Function

    ''' <summary>
    ''' Wraps each array element in a new tcmCalculation and appends it in array order. An empty
    ''' array adds nothing, and a second call appends to the existing entries instead of replacing
    ''' them. A Nothing array throws as soon as For Each starts. Returns True when the loop
    ''' completes.
    ''' </summary>
    Friend Function loadFromType(ByVal voCalculationList As QuantityService.Calculation()) As Boolean
        Dim vbReturnValue As Boolean = True

        For Each loCalculation As QuantityService.Calculation In voCalculationList
            Dim otcmCalculation As New tcmCalculation

            ' The element's own result is not checked; tcmCalculation.loadFromType returns True on
            ' every path.
            otcmCalculation.loadFromType(loCalculation)
            prcCalculations.Add(otcmCalculation)
        Next

        Return vbReturnValue
    End Function

End Class

''' <summary>
''' Read-only mirror of one external data record from the service. It has no loadToType, so its
''' values only flow outward from the service.
''' </summary>
<System.Runtime.InteropServices.Guid("6C34E3B0-0B3A-40DB-A58D-26253FDAF1E5")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmExternalData
    Private _ParentType As String = ""
    Private _ParentID As String = ""
    Private _Source As String = ""
    Private _User As String = ""
    Private _CreationTime As String = ""
    Private _Name As String = ""
    Private _Data As String = ""

    Public ReadOnly Property ParentType() As String
        Get
            Return _ParentType
        End Get
    End Property


    Public ReadOnly Property ParentID() As String
        Get
            Return _ParentID
        End Get
    End Property


    Public ReadOnly Property Source() As String
        Get
            Return _Source
        End Get
    End Property


    Public ReadOnly Property User() As String
        Get
            Return _User
        End Get
    End Property

    Public ReadOnly Property CreationTime() As String
        Get
            Return _CreationTime
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property

    Public ReadOnly Property Data() As String
        Get
            Return _Data
        End Get
    End Property

    ''' <summary>
    ''' Copies Source, User, Name and Data as they are when not Nothing. Returns True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voExternalData As QuantityService.ExternalData) As Boolean
        Dim vbReturnValue As Boolean = True

        If Not IsNothing(voExternalData.Source) Then _Source = voExternalData.Source
        If Not IsNothing(voExternalData.User) Then _User = voExternalData.User
        ' CreationTime is the only member that is reformatted: it goes through
        ' ConvertUtcDateToXMLString before being stored as text.
        If Not IsNothing(voExternalData.CreationTime) Then _CreationTime = ConvertUtcDateToXMLString(voExternalData.CreationTime)
        If Not IsNothing(voExternalData.Name) Then _Name = voExternalData.Name
        If Not IsNothing(voExternalData.Data) Then _Data = voExternalData.Data

        Return vbReturnValue
    End Function

End Class

''' <summary>
''' Follows the same pattern as tcmCalculationList, but for tcmExternalData. No constructor is
''' declared, so the implicit public one applies.
''' </summary>
<System.Runtime.InteropServices.Guid("9FEC9594-0BB5-456A-8E92-601D8F568ACF")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmExternalDataList
    Implements IEnumerable
    ''' <summary>
    ''' Keyless VB Collection, so Item takes a 1-based position.
    ''' </summary>
    Private prcExternalDataList As New Collection

    Public Function Count() As Integer
        Count = prcExternalDataList.Count
    End Function

    ''' <summary>
    ''' An index of 1 returns the first record; a position outside 1..Count raises an exception.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmExternalData
        Get
            Item = prcExternalDataList.Item(Index)
        End Get
    End Property

    Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(prcExternalDataList)
    End Function

    ''' <summary>
    ''' Appends one tcmExternalData per element in array order. Repeated calls accumulate, an empty
    ''' array adds nothing, and a Nothing array throws.
    ''' </summary>
    Friend Function loadFromType(ByVal voExternalDataList As QuantityService.ExternalData()) As Boolean
        Dim vbReturnValue As Boolean = True

        For Each loExternalData As QuantityService.ExternalData In voExternalDataList
            Dim otcmExternalData As New tcmExternalData

            otcmExternalData.loadFromType(loExternalData)
            prcExternalDataList.Add(otcmExternalData)
        Next

        Return vbReturnValue
    End Function

End Class

''' <summary>
''' The name is set only through SetName from inside this assembly; COM clients can read it but not
''' change it.
''' </summary>
<System.Runtime.InteropServices.Guid("B0A5BECF-FFA4-4A1F-AC3B-543FB19F611D")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmExternalDataName
    Private _Name As String = ""
    Friend Sub New()
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property

    ''' <summary>
    ''' The value is stored without a check, so SetName(Nothing) makes Name return Nothing rather
    ''' than the initial empty string.
    ''' </summary>
    Friend Sub SetName(ByVal vName As String)
        _Name = vName
    End Sub
End Class

''' <summary>
''' Group wrapper that works in both directions: loadFromType fills the four text fields and
''' loadToType copies them back, so a group read from the service can be sent back with the same
''' values.
''' </summary>
<System.Runtime.InteropServices.Guid("E699D4D8-4286-4A40-AEA2-B53FB0210E79")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmGroup
    Private _Code As String = ""
    Private _Name As String = ""
    Private _Category As String = ""
    Private _Description As String = ""

    Public ReadOnly Property Code() As String
        Get
            Return _Code
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property

    Public ReadOnly Property Category() As String
        Get
            Return _Category
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return _Description
        End Get
    End Property

    ''' <summary>
    ''' A member that is Nothing leaves the field at its prior value, which for a fresh wrapper is
    ''' an empty string. Returns True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voGroup As QuantityService.Group) As Boolean
        Dim vbReturnValue As Boolean = True

        If Not IsNothing(voGroup.Code) Then _Code = voGroup.Code
        If Not IsNothing(voGroup.Name) Then _Name = voGroup.Name
        If Not IsNothing(voGroup.Category) Then _Category = voGroup.Category
        If Not IsNothing(voGroup.Description) Then _Description = voGroup.Description

        Return vbReturnValue
    End Function

    ''' <summary>
    ''' Each call returns a new service Group. A Category that arrived as Nothing was kept as "" by
    ''' loadFromType, so it goes back out as "".
    ''' </summary>
    Friend Function loadToType() As QuantityService.Group
        Dim voGroup As New QuantityService.Group()

        voGroup.Code = _Code
        voGroup.Name = _Name
        voGroup.Category = _Category
        voGroup.Description = _Description

        Return voGroup
    End Function
End Class

''' <summary>
''' The only list class here with a loadToType, which lets an item template's groups go from a
''' service array to wrappers and back to an array.
''' </summary>
<System.Runtime.InteropServices.Guid("FC1F6E9B-2649-468A-A5D0-7429B236629E")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmGroupList
    Implements IEnumerable
    ''' <summary>
    ''' Keyless VB Collection, so positions run from 1 to Count.
    ''' </summary>
    Private prcGroups As New Collection

    ''' <summary>
    ''' An index of 1 returns the first group; a position outside 1..Count raises an exception.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmGroup
        Get
            Item = prcGroups.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Count = prcGroups.Count
    End Function

    Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(prcGroups)
    End Function

    ''' <summary>
    ''' Appends one tcmGroup per element in array order. A Nothing array throws, and calling twice
    ''' with the same array leaves each group in the list twice.
    ''' </summary>
    Friend Function loadFromType(ByVal voGroups As QuantityService.Group()) As Boolean
        Dim vbReturnValue As Boolean = True

        For Each loGroup As QuantityService.Group In voGroups
            Dim otcmGroup As New tcmGroup

            otcmGroup.loadFromType(loGroup)
            prcGroups.Add(otcmGroup)
        Next

        Return vbReturnValue
    End Function

    ''' <summary>
    ''' Converts every wrapper in insertion order. Two loaded groups give a two-element array, and
    ''' an empty list gives a zero-length array, never Nothing.
    ''' </summary>
    Friend Function loadToType() As QuantityService.Group()
        Dim voGroups As New List(Of QuantityService.Group)

        ' For Each casts every entry to tcmGroup. The cast holds because loadFromType is the only
        ' code here that adds entries.
        For Each oGroup As tcmGroup In prcGroups
            voGroups.Add(oGroup.loadToType())
        Next

        Return voGroups.ToArray
    End Function

End Class

''' <summary>
''' Unlike the other wrappers, its fields start as Nothing, so Class, Group and Number return
''' Nothing until loadFromType supplies a value.
''' </summary>
<System.Runtime.InteropServices.Guid("9D254379-C82B-40A1-85F7-A413BE445798")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmItemIdentification
    Private _Class As String
    Private _Group As String
    Private _Number As String

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Class is a reserved word in Visual Basic, so it is bracketed; callers see the member as
    ''' Class.
    ''' </summary>
    Public ReadOnly Property [Class]() As String
        Get
            Return _Class
        End Get
    End Property

    Public ReadOnly Property Group() As String
        Get
            Return _Group
        End Get
    End Property

    Public ReadOnly Property Number() As String
        Get
            Return _Number
        End Get
    End Property

    ''' <summary>
    ''' Returns True on every path. A member that is Nothing leaves its field unchanged, which for a
    ''' fresh wrapper means Nothing.
    ''' </summary>
    Friend Function loadFromType(ByVal voItemIdentification As QuantityService.ItemIdentification) As Boolean
        Dim vbReturnValue As Boolean = True

        ' The service member ItemClass feeds the Class property.
        If Not IsNothing(voItemIdentification.ItemClass) Then _Class = voItemIdentification.ItemClass
        If Not IsNothing(voItemIdentification.Group) Then _Group = voItemIdentification.Group
        If Not IsNothing(voItemIdentification.Number) Then _Number = voItemIdentification.Number

        Return vbReturnValue
    End Function
End Class

''' <summary>
''' Read-only view of an item's pricing and packaging details. Its text values start as empty
''' strings and its numeric values as 0.
''' </summary>
<System.Runtime.InteropServices.Guid("D7AB04A0-E099-4AD4-9C8D-F4B32BA5F5F2")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmItemInfo
    Private _DiscountPercentage As Double
    Private _PriceGroup As String = ""
    Private _VATPercentage As Double
    Private _PriceIndex As Double
    Private _EANCode As String = ""
    Private _LastModifiedBy As String = ""
    Private _LastModifiedOn As String = ""
    Private _ValidUntil As String = ""
    Private _SupplierProductCode As String = ""
    Private _PackageUnit As String = ""
    Private _PackageNetContent As String = ""
    Private _Agreement As String = ""

    Friend Sub New()
    End Sub

    Public ReadOnly Property DiscountPercentage() As Double
        Get
            Return _DiscountPercentage
        End Get
    End Property

    Public ReadOnly Property PriceGroup() As String
        Get
            Return _PriceGroup
        End Get
    End Property

    Public ReadOnly Property VATPercentage() As Double
        Get
            Return _VATPercentage
        End Get
    End Property

    Public ReadOnly Property PriceIndex() As Double
        Get
            Return _PriceIndex
        End Get
    End Property

    Public ReadOnly Property EANCode() As String
        Get
            Return _EANCode
        End Get
    End Property

    Public ReadOnly Property LastModifiedBy() As String
        Get
            Return _LastModifiedBy
        End Get
    End Property

    Public ReadOnly Property LastModifiedOn() As String
        Get
            Return _LastModifiedOn
        End Get
    End Property

    Public ReadOnly Property ValidUntil() As String
        Get
            Return _ValidUntil
        End Get
    End Property

    Public ReadOnly Property SupplierProductCode() As String
        Get
            Return _SupplierProductCode
        End Get
    End Property

    Public ReadOnly Property PackageUnit() As String
        Get
            Return _PackageUnit
        End Get
    End Property

    Public ReadOnly Property PackageNetContent() As String
        Get
            Return _PackageNetContent
        End Get
    End Property

    Public ReadOnly Property Agreement() As String
        Get
            Return _Agreement
        End Get
    End Property

    ''' <summary>
    ''' Copies each of the twelve values when it is not Nothing, and returns True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voItemInfo As QuantityService.ItemInfo) As Boolean
        Dim vbReturnValue As Boolean = True

        If Not IsNothing(voItemInfo.DiscountPercentage) Then _DiscountPercentage = voItemInfo.DiscountPercentage
        ' PriceGroup is filled from the service's DiscountGroup, so the two names carry the same
        ' value.
        If Not IsNothing(voItemInfo.DiscountGroup) Then _PriceGroup = voItemInfo.DiscountGroup
        If Not IsNothing(voItemInfo.VATPercentage) Then _VATPercentage = voItemInfo.VATPercentage
        If Not IsNothing(voItemInfo.PriceIndex) Then _PriceIndex = voItemInfo.PriceIndex
        If Not IsNothing(voItemInfo.EANCode) Then _EANCode = voItemInfo.EANCode
        If Not IsNothing(voItemInfo.LastModifiedBy) Then _LastModifiedBy = voItemInfo.LastModifiedBy
        ' LastModifiedOn and ValidUntil are copied as received, without the date conversion that
        ' tcmExternalData applies to CreationTime.
        If Not IsNothing(voItemInfo.LastModifiedOn) Then _LastModifiedOn = voItemInfo.LastModifiedOn
        If Not IsNothing(voItemInfo.ValidUntil) Then _ValidUntil = voItemInfo.ValidUntil
        If Not IsNothing(voItemInfo.SupplierProductCode) Then _SupplierProductCode = voItemInfo.SupplierProductCode
        If Not IsNothing(voItemInfo.PackageUnit) Then _PackageUnit = voItemInfo.PackageUnit
        ' PackageNetContent is the only value converted here. It passes through
        ' ConvertDoubleToXMLString and is kept as text, while the other numeric members stay
        ' Double.
        If Not IsNothing(voItemInfo.PackageNetContent) Then _PackageNetContent = ConvertDoubleToXMLString(voItemInfo.PackageNetContent)
        If Not IsNothing(voItemInfo.Agreement) Then _Agreement = voItemInfo.Agreement

        Return vbReturnValue
    End Function

End Class

''' <summary>
''' Aggregates one item template. The nested wrappers are created along with the object, so
''' Identification, Info, Supplier and the other sub-object properties never return Nothing, even
''' when the service omitted that part.
''' </summary>
<System.Runtime.InteropServices.Guid("15310CC6-6B87-41DC-8A28-F393E826F084")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmItemTemplate
    Private _ID As String = ""
    Private _Name As String = ""
    Private _Description As String = ""
    ''' <summary>
    ''' Created eagerly and returned by reference, so callers already holding a sub-object see later
    ''' loadFromType updates through it.
    ''' </summary>
    Private proItemIdentification As New tcmItemIdentification
    Private proItemInfo As New tcmItemInfo
    Private proSupplier As New tcmSupplier
    Private proQuantityTemplate As New tcmQuantityTemplate
    Private proSimpleCost As New tcmSimpleCost
    Private proSimpleCostTemplate As New tcmSimpleCostTemplate
    Private proGroupList As New tcmGroupList

    Friend Sub New()
    End Sub

    Public ReadOnly Property ID() As String
        Get
            Return _ID
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return _Description
        End Get
    End Property

    Public ReadOnly Property Identification() As tcmItemIdentification
        Get
            Return proItemIdentification
        End Get
    End Property

    Public ReadOnly Property Info() As tcmItemInfo
        Get
            Return proItemInfo
        End Get
    End Property

    Public ReadOnly Property Supplier() As tcmSupplier
        Get
            Return proSupplier
        End Get
    End Property


    Public ReadOnly Property QuantityTemplate() As tcmQuantityTemplate
        Get
            Return proQuantityTemplate
        End Get
    End Property


    Public ReadOnly Property SimpleCost() As tcmSimpleCost
        Get
            Return proSimpleCost
        End Get
    End Property


    Public ReadOnly Property SimpleCostTemplate() As tcmSimpleCostTemplate
        Get
            Return proSimpleCostTemplate
        End Get
    End Property


    Public ReadOnly Property GroupList() As tcmGroupList
        Get
            Return proGroupList
        End Get
    End Property


    ''' <summary>
    ''' Copies ID and Name, then hands each nested service object to the matching wrapper; a part
    ''' that is Nothing leaves that wrapper at its defaults. The nested results are not checked, and
    ''' the method returns True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voItemTemplate As QuantityService.ItemTemplate) As Boolean
        Dim vbReturnValue As Boolean = True

        If Not IsNothing(voItemTemplate.ID) Then _ID = voItemTemplate.ID
        If Not IsNothing(voItemTemplate.Name) Then _Name = voItemTemplate.Name
        If Not IsNothing(voItemTemplate.ItemIdentification) Then proItemIdentification.loadFromType(voItemTemplate.ItemIdentification)
        If Not IsNothing(voItemTemplate.ItemInfo) Then proItemInfo.loadFromType(voItemTemplate.ItemInfo)
        If Not IsNothing(voItemTemplate.Supplier) Then proSupplier.loadFromType(voItemTemplate.Supplier)
        If Not IsNothing(voItemTemplate.QuantityTemplate) Then proQuantityTemplate.loadFromType(voItemTemplate.QuantityTemplate)
        If Not IsNothing(voItemTemplate.SimpleCostTemplate) Then proSimpleCostTemplate.loadFromType(voItemTemplate.SimpleCostTemplate)
        ' Groups go through tcmGroupList.loadFromType, which appends, so loading the same template
        ' twice lists each group twice.
        If Not IsNothing(voItemTemplate.Groups) Then proGroupList.loadFromType(voItemTemplate.Groups)

        Return vbReturnValue
    End Function
End Class

''' <summary>
''' Collection of tcmItemTemplate wrappers built from a service array. Instances are created only
''' within this assembly.
''' </summary>
<System.Runtime.InteropServices.Guid("99A2F5C4-C38D-48F5-AD58-52966C9D8BDF")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmItemTemplateList
    Implements IEnumerable
    ''' <summary>
    ''' Keyless VB Collection, so Item takes a position from 1 to Count.
    ''' </summary>
    Private prcItemTemplates As New Collection

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' An index of 1 returns the first template; a position outside 1..Count raises an exception.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmItemTemplate
        Get
            Item = prcItemTemplates.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Count = prcItemTemplates.Count
    End Function

    Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(prcItemTemplates)
    End Function

    ''' <summary>
    ''' Appends one fully loaded tcmItemTemplate per element in array order. An empty array leaves
    ''' the list unchanged, a Nothing array throws, and repeated calls accumulate.
    ''' </summary>
    Friend Function loadFromType(ByVal voItemTemplates As QuantityService.ItemTemplate()) As Boolean
        Dim vbReturnValue As Boolean = True

        For Each loItemTemplate As QuantityService.ItemTemplate In voItemTemplates
            Dim otcmItemTemplate As New tcmItemTemplate

            otcmItemTemplate.loadFromType(loItemTemplate)
            prcItemTemplates.Add(otcmItemTemplate)
        Next

        Return vbReturnValue
    End Function

End Class

''' <summary>
''' Holds only the supplier name. tcmItemTemplate creates one up front and fills it from the
''' service's Supplier part.
''' </summary>
<System.Runtime.InteropServices.Guid("AE0FB6FF-0124-4758-8EC6-E6240E061F9C")> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmSupplier
    Private _Name As String = ""
    Friend Sub New()
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property

    Friend Function loadFromType(ByVal voSupplier As QuantityService.Supplier) As Boolean
        Dim vbReturnValue As Boolean = True

        ' A name that is Nothing keeps the previous value, which is an empty string for a fresh
        ' wrapper. The method always returns True.
        If Not IsNothing(voSupplier.Name) Then _Name = voSupplier.Name
        Return vbReturnValue
    End Function

End Class
