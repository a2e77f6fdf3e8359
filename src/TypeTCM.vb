' Wraps records from the QuantityService types in COM-visible classes and converts them in both
' directions. Each wrapper copies a service object's fields in through loadFromType, which always
' returns True and leaves any field whose source is Nothing at its current value. Most wrappers
' also build a fresh service object through loadToType. The list classes keep their wrappers in a
' Visual Basic Collection: they create one wrapper per array element and turn the collection back
' into an array in insertion order. The composite and template classes own child wrappers created
' with them and hand each conversion down to those children, so data passes through the whole tree
' in one call.
Imports System.Collections.Generic
Imports System.Linq

''' <summary>
''' The Guid attribute fixes the COM class identifier, and AutoDual builds a dual interface from the
''' public members. Renaming, reordering or adding public members therefore changes what COM clients
''' bind to. No constructor is declared, so unlike the Friend-constructed classes below, this one
''' gets a public parameterless constructor.
''' </summary>
<Runtime.InteropServices.Guid("1517BA84-3B26-4DCD-A0D3-67B404E00306"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmDurationTemplate
    ' Declare the variables needed for property procedures.
    Private _UnitCode As String = ""
    Private _UnitType As String = ""
    Private _Name As String = ""

#Region " Properties "

    ''' <summary>
    ''' Read-only from outside: it changes only through loadFromType. A template created from COM
    ''' therefore keeps its initial UnitCode until it is loaded from a service object.
    ''' </summary>
    Public ReadOnly Property UnitCode() As String
        Get
            UnitCode = _UnitCode
        End Get
    End Property

    Public Property UnitType() As String
        Get
            UnitType = _UnitType
        End Get
        Set(ByVal vsUnitType As String)
            _UnitType = vsUnitType
        End Set
    End Property

    Public Property Name() As String
        Get
            Name = _Name
        End Get
        Set(ByVal vsName As String)
            _Name = vsName
        End Set
    End Property

#End Region

#Region " loadFromType "
    ''' <summary>
    ''' Copies each non-Nothing member and otherwise keeps the current value, so loading twice from
    ''' different sources can leave a mix of both. voDuration itself must not be Nothing, because
    ''' its members are read without a check.
    ''' </summary>
    Friend Function loadFromType(ByVal voDuration As QuantityService.DurationTemplate) As Boolean
        loadFromType = True

        If Not IsNothing(voDuration.Name) Then
            _Name = voDuration.Name
        End If

        If Not IsNothing(voDuration.UnitCode) Then
            _UnitCode = voDuration.UnitCode
        End If

        If Not IsNothing(voDuration.UnitType) Then
            _UnitType = voDuration.UnitType
        End If

    End Function
#End Region

#Region " loadToType "
    ''' <summary>
    ''' Builds a new service object from the current property values. Because the fields start as
    ''' strings, the result carries "" for anything never loaded, unless a setter was given Nothing.
    ''' </summary>
    Friend Function loadToType() As QuantityService.DurationTemplate
        Dim Result As New QuantityService.DurationTemplate()

        Result.Name = Name
        Result.UnitCode = UnitCode
        Result.UnitType = UnitType


        Return Result

    End Function
#End Region

End Class

''' <summary>
''' The Friend constructor means only this assembly creates instances, for example through
''' tcmResourceList.loadFromType. Every property is read-only, so values come only from a service
''' object.
''' </summary>
<Runtime.InteropServices.Guid("8F6942D6-4333-4610-99DD-B2B351DD3369"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmResource
    ' Declare the variables needed for property procedures.
    Private _ID As String = ""
    Private _Code As String = ""
    ''' <summary>
    ''' The numeric fields default to zero until loaded.
    ''' </summary>
    Private _Count As Integer
    Private _Availability As Integer
    Private _HoursPerQuantity As Double

    Friend Sub New()
    End Sub

#Region " Properties "

    Public ReadOnly Property ID() As String
        Get
            ID = _ID
        End Get
    End Property

    Public ReadOnly Property Code() As String
        Get
            Code = _Code
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = _Count
        End Get
    End Property

    Public ReadOnly Property Availability() As Integer
        Get
            Availability = _Availability
        End Get
    End Property

    Public ReadOnly Property HoursPerQuantity() As Double
        Get
            HoursPerQuantity = _HoursPerQuantity
        End Get
    End Property

#End Region

#Region " loadFromType "
    Friend Function loadFromType(ByVal voResource As QuantityService.Resource) As Boolean
        loadFromType = True

        If Not IsNothing(voResource.ID) Then
            _ID = voResource.ID
        End If

        If Not IsNothing(voResource.Code) Then
            _Code = voResource.Code
        End If

        ' Zero is a real value here and is copied like any other. The branch is skipped only when
        ' the source member evaluates to Nothing.
        If Not IsNothing(voResource.Count) Then
            _Count = voResource.Count
        End If

        If Not IsNothing(voResource.Availability) Then
            _Availability = voResource.Availability
        End If

        If Not IsNothing(voResource.HoursPerQuantity) Then
            _HoursPerQuantity = voResource.HoursPerQuantity
        End If

    End Function
#End Region

#Region " loadToType "
    ''' <summary>
    ''' Round-trips all five values. A resource whose source members were Nothing comes back with ""
    ''' for the text fields and zero for the numbers.
    ''' </summary>
    Friend Function loadToType() As QuantityService.Resource
        Dim Result As New QuantityService.Resource()

        Result.ID = ID
        Result.Code = Code
        Result.Count = Count
        Result.Availability = Availability
        Result.HoursPerQuantity = HoursPerQuantity

        Return Result

    End Function
#End Region

End Class

''' <summary>
''' Pairs an ID with an hours figure. It can only be constructed inside this assembly and is
''' read-only outside it.
''' </summary>
<Runtime.InteropServices.Guid("EA19F926-C7AC-4C33-AE60-95C03AFD4BE6"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmResourceHours
    ' Declare the variables needed for property procedures.
    Private _ID As String = ""
    Private _Hours As Double

    Friend Sub New()
    End Sub

#Region " Properties "

    Public ReadOnly Property ID() As String
        Get
            ID = _ID
        End Get
    End Property

    Public ReadOnly Property Hours() As Double
        Get
            Hours = _Hours
        End Get
    End Property

#End Region

#Region " loadFromType "
    ''' <summary>
    ''' voResourceHours must not be Nothing. Each member is copied only when present, and Hours
    ''' stays at zero if it was never loaded.
    ''' </summary>
    Friend Function loadFromType(ByVal voResourceHours As QuantityService.ResourceHours) As Boolean
        loadFromType = True

        If Not IsNothing(voResourceHours.ID) Then
            _ID = voResourceHours.ID
        End If

        If Not IsNothing(voResourceHours.Hours) Then
            _Hours = voResourceHours.Hours
        End If

    End Function
#End Region

#Region " loadToType "
    Friend Function loadToType() As QuantityService.ResourceHours
        Dim Result As New QuantityService.ResourceHours()

        Result.ID = ID
        Result.Hours = Hours

        Return Result

    End Function
#End Region

End Class

''' <summary>
''' Holds tcmResourceHours wrappers in a Visual Basic Collection, which is indexed from 1. The
''' Friend constructor limits creation to this assembly.
''' </summary>
<Runtime.InteropServices.Guid("1848DF04-6BA4-4BEC-8A98-7FA3F2748249"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmResourceHoursList
    Implements System.Collections.IEnumerable

    Private _Items As New Collection

    Friend Sub New()
    End Sub

#Region " Items "

    ''' <summary>
    ''' Index may be a number or a string key. Items are added without keys, so only positions 1
    ''' through Count find an element; any other value makes the Collection raise an error. Example:
    ''' after loading two items, Item(1) and Item(2) work but Item(0) fails.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmResourceHours
        Get
            Return _Items.Item(Index)

        End Get
    End Property
#End Region

#Region " Count "

    Public Function Count() As Integer
        Count = _Items.Count()
    End Function

#End Region

    ''' <summary>
    ''' Wraps the same Collection in SBCollectionEnumerator so that For Each works from .NET and COM
    ''' callers.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = New SBCollectionEnumerator(_Items)

    End Function

#Region " loadFromType "

    ''' <summary>
    ''' Appends one wrapper per array element, in array order, without clearing first, so a second
    ''' call adds duplicates after the existing items. voItems must not be Nothing, since For Each
    ''' over Nothing throws; an empty array leaves the list unchanged. The child's Boolean result is
    ''' not checked.
    ''' </summary>
    Friend Function loadFromType(ByVal voItems() As QuantityService.ResourceHours) As Boolean
        loadFromType = True

        Dim oResourceHours As tcmResourceHours

        For Each item As QuantityService.ResourceHours In voItems
            oResourceHours = New tcmResourceHours
            oResourceHours.loadFromType(item)
            _Items.Add(oResourceHours)
            ' Clearing the local variable does not affect the stored item, because the Collection
            ' holds its own reference.
            oResourceHours = Nothing
        Next

    End Function

#End Region

#Region " loadToType "

    ''' <summary>
    ''' Converts each wrapper in the Collection's For Each order, which is insertion order, so array
    ''' index i holds the converted Item(i + 1). An empty list gives a zero-length array.
    ''' </summary>
    Friend Function loadToType() As QuantityService.ResourceHours()
        Dim Results As New List(Of QuantityService.ResourceHours)

        For Each oResourceHours As tcmResourceHours In _Items
            Results.Add(oResourceHours.loadToType)
        Next
        Return Results.ToArray()

    End Function

#End Region

End Class

''' <summary>
''' Same structure as tcmResourceHoursList, but for tcmResource wrappers. Positions run from 1 to
''' Count, and string keys find nothing because items are added without keys.
''' </summary>
<Runtime.InteropServices.Guid("D0EC8DBB-C999-4B2F-A9E7-27CBDA2474A4"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmResourceList
    Implements System.Collections.IEnumerable

    Private _Items As New Collection

    Friend Sub New()
    End Sub

#Region " Items "

    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmResource
        Get
            Return _Items.Item(Index)

        End Get
    End Property
#End Region

#Region " Count "

    Public Function Count() As Integer
        Count = _Items.Count()
    End Function

#End Region

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = New SBCollectionEnumerator(_Items)

    End Function

#Region " loadFromType "

    ''' <summary>
    ''' Appends without clearing; voResources must not be Nothing. Example: loading a three-element
    ''' array twice gives Count 6, with the second set at positions 4 to 6.
    ''' </summary>
    Friend Function loadFromType(ByVal voResources() As QuantityService.Resource) As Boolean
        loadFromType = True

        Dim oResource As tcmResource

        For Each item As QuantityService.Resource In voResources
            oResource = New tcmResource
            oResource.loadFromType(item)
            _Items.Add(oResource)
            oResource = Nothing
        Next

    End Function

#End Region

#Region " loadToType "

    ''' <summary>
    ''' Produces the array in insertion order; calling it does not change the list.
    ''' </summary>
    Friend Function loadToType() As QuantityService.Resource()
        Dim Results As New List(Of QuantityService.Resource)

        For Each oResource As tcmResource In _Items
            Results.Add(oResource.loadToType)
        Next
        Return Results.ToArray()

    End Function

#End Region

End Class

''' <summary>
''' A read-only snapshot of a schedule lock. All eight values are strings, dates included, and the
''' class converts only from the service record into itself.
''' </summary>
<Runtime.InteropServices.Guid("9ACB01A2-13E1-4F2C-9480-AFB718018C18"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmScheduleLock
    ''' <summary>
    ''' The strings start empty and stay that way for any member the service record leaves as
    ''' Nothing.
    ''' </summary>
    Private _ProjectID As String = ""
    Private _ProjectVersion As String = ""
    Private _ProjectNumber As String = ""
    Private _ProjectName As String = ""
    Private _LockedDate As String = ""
    Private _LockedBy As String = ""
    Private _CheckoutDate As String = ""
    Private _CheckoutBy As String = ""

    Friend Sub New()
    End Sub

#Region " Properties "

    Public ReadOnly Property ProjectID() As String
        Get
            ProjectID = _ProjectID
        End Get
    End Property

    Public ReadOnly Property ProjectVersion() As String
        Get
            ProjectVersion = _ProjectVersion
        End Get
    End Property

    Public ReadOnly Property ProjectNumber() As String
        Get
            ProjectNumber = _ProjectNumber
        End Get
    End Property

    Public ReadOnly Property ProjectName() As String
        Get
            ProjectName = _ProjectName
        End Get
    End Property

    Public ReadOnly Property LockedDate() As String
        Get
            LockedDate = _LockedDate
        End Get
    End Property

    Public ReadOnly Property LockedBy() As String
        Get
            LockedBy = _LockedBy
        End Get
    End Property

    Public ReadOnly Property CheckoutDate() As String
        Get
            CheckoutDate = _CheckoutDate
        End Get
    End Property

    Public ReadOnly Property CheckoutBy() As String
        Get
            CheckoutBy = _CheckoutBy
        End Get
    End Property

#End Region

#Region " loadFromType "

    ''' <summary>
    ''' voLock must not be Nothing. Each member is copied only when present, so a partly filled
    ''' record leaves the other properties at "".
    ''' </summary>
    Friend Function loadFromType(ByVal voLock As QuantityService.ScheduleLock) As Boolean
        loadFromType = True

        If Not IsNothing(voLock.ProjectID) Then
            ' ProjectID goes through ToString, so it is exposed as text whatever type the service
            ' uses.
            _ProjectID = voLock.ProjectID.ToString()
        End If

        If Not IsNothing(voLock.ProjectVersion) Then
            _ProjectVersion = voLock.ProjectVersion
        End If

        If Not IsNothing(voLock.ProjectNumber) Then
            _ProjectNumber = voLock.ProjectNumber
        End If

        If Not IsNothing(voLock.ProjectName) Then
            _ProjectName = voLock.ProjectName
        End If

        If Not IsNothing(voLock.LockedDate) Then
            ' The lock and checkout dates pass through ConvertDateToXMLString, so COM callers
            ' receive text. They must parse it themselves, since this class has no conversion back
            ' to the service type.
            _LockedDate = ConvertDateToXMLString(voLock.LockedDate)
        End If

        If Not IsNothing(voLock.LockedBy) Then
            _LockedBy = voLock.LockedBy
        End If

        If Not IsNothing(voLock.CheckoutDate) Then
            _CheckoutDate = ConvertDateToXMLString(voLock.CheckoutDate)
        End If

        If Not IsNothing(voLock.CheckoutBy) Then
            _CheckoutBy = voLock.CheckoutBy
        End If

    End Function

#End Region

End Class


''' <summary>
''' A read-only list of schedule locks. It is filled only by loadFromType and read by 1-based
''' position or through enumeration.
''' </summary>
<Runtime.InteropServices.Guid("AEC59821-BA96-4BF7-AF80-3EDEDE560948"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmScheduleLockList
    Implements System.Collections.IEnumerable

#Region " Variables "
    ''' <summary>
    ''' This is the fully qualified name of the same Microsoft.VisualBasic.Collection type that the
    ''' other lists call Collection.
    ''' </summary>
    Private _Items As New microsoft.VisualBasic.Collection

#End Region

    Friend Sub New()
    End Sub

#Region " Items "

    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmScheduleLock
        Get
            Return _Items.Item(Index)
        End Get
    End Property
#End Region

#Region " Count "

    Public Function Count() As Integer
        Count = _Items.Count()
    End Function

#End Region

#Region " GetEnumerator "

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = New SBCollectionEnumerator(_Items)
    End Function

#End Region

#Region " loadFromType "

    ''' <summary>
    ''' Wraps each service lock in a new tcmScheduleLock and appends it without clearing. The array
    ''' must not be Nothing, and an empty array adds nothing.
    ''' </summary>
    Friend Function loadFromType(ByVal voScheduleLocks() As QuantityService.ScheduleLock) As Boolean
        loadFromType = True

        Dim oScheduleLock As tcmScheduleLock

        For Each item As QuantityService.ScheduleLock In voScheduleLocks
            oScheduleLock = New tcmScheduleLock
            oScheduleLock.loadFromType(item)
            _Items.Add(oScheduleLock)
            oScheduleLock = Nothing
        Next
    End Function

#End Region

End Class


''' <summary>
''' Unlike the lists above, it has a public parameterless constructor and a public Add, so a caller
''' can build a list itself and convert it with loadToType.
''' </summary>
<Runtime.InteropServices.Guid("439D55A7-51D9-4025-977A-CB33A0237F0A"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmSpaceList
    Implements System.Collections.IEnumerable
    Private prcSpaces As New Collection

#Region " Item "

    ''' <summary>
    ''' The Item lookup follows the same 1-based Collection rules as the other lists; a string key
    ''' finds nothing because Add and loadFromType store no keys.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmSpaceIdentification
        Get
            Return prcSpaces.Item(Index)

        End Get
    End Property
#End Region

#Region " Count "

    Public Function Count() As Integer
        Count = prcSpaces.Count()
    End Function

#End Region

#Region " GetEnumerator "

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = New SBCollectionEnumerator(prcSpaces)

    End Function

#End Region

#Region " Add "
    ''' <summary>
    ''' Appends at position Count + 1 with no key and no check for duplicates, so the same object
    ''' added twice appears twice.
    ''' </summary>
    Public Sub Add(ByVal Location As tcmSpaceIdentification)
        prcSpaces.Add(Location)
    End Sub
#End Region

#Region " loadFromType "

    ''' <summary>
    ''' Appends one tcmSpaceIdentification per element without clearing, so items already added
    ''' through Add stay ahead of the loaded ones.
    ''' </summary>
    Friend Function loadFromType(ByVal voSpaces() As QuantityService.SpaceIdentification) As Boolean
        loadFromType = True

        Dim oSpace As tcmSpaceIdentification

        For Each item As QuantityService.SpaceIdentification In voSpaces
            oSpace = New tcmSpaceIdentification
            oSpace.loadFromType(item)
            prcSpaces.Add(oSpace)
            oSpace = Nothing
        Next
    End Function

#End Region
#Region " loadToType "
    ''' <summary>
    ''' Sizes the array up front from Count and fills it with a running index instead of a List.
    ''' Example: with three spaces, ReDim gives indexes 0 to 2 and i moves from -1 to 0, 1 and 2 as
    ''' each is visited. With none, ReDim Result(-1) yields an empty array.
    ''' </summary>
    Friend Function loadToType() As QuantityService.SpaceIdentification()
        Dim Result() As QuantityService.SpaceIdentification
        ' Starts at -1 because it is incremented before each store.
        Dim i As Integer = -1

        ReDim Result(prcSpaces.Count - 1)
        For Each oSpace As tcmSpaceIdentification In prcSpaces
            i = i + 1
            Result(i) = oSpace.loadToType
        Next
        Return Result

    End Function
#End Region
End Class

''' <summary>
''' Pairs a task assembly template with an instance. Both children are created with the composite,
''' so a new one can be used at once, and the public setters let a caller replace either child.
''' </summary>
<Runtime.InteropServices.Guid("3F581CD3-48DD-46E7-9B9F-1C0AA178DC18"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmTaskAssemblyComposite

    Private _TaskAssemblyTemplate As New VelroLio.tcmTaskAssemblyTemplate
    Private _TaskAssemblyInstance As New VelroLio.tcmTaskAssemblyInstance

#Region " Instance Properties "

    Public Property TaskAssemblyTemplate() As VelroLio.tcmTaskAssemblyTemplate
        Get
            TaskAssemblyTemplate = _TaskAssemblyTemplate
        End Get
        Set(ByVal voTaskAssemblyTemplate As VelroLio.tcmTaskAssemblyTemplate)
            _TaskAssemblyTemplate = voTaskAssemblyTemplate
        End Set
    End Property


    Public Property TaskAssemblyInstance() As VelroLio.tcmTaskAssemblyInstance
        Get
            TaskAssemblyInstance = _TaskAssemblyInstance
        End Get
        Set(ByVal voTaskAssemblyInstance As VelroLio.tcmTaskAssemblyInstance)
            _TaskAssemblyInstance = voTaskAssemblyInstance
        End Set
    End Property

#End Region

#Region " loadFromType "
    ''' <summary>
    ''' Loads each present source child into the existing child object instead of replacing it, so a
    ''' child reference a caller obtained earlier sees the new values. Both fields must hold objects
    ''' whenever the matching source child is present, because loading calls into them.
    ''' </summary>
    Friend Function loadFromType(ByVal voTaskAssemblyComposite As QuantityService.TaskAssemblyComposite) As Boolean
        loadFromType = True

        If Not IsNothing(voTaskAssemblyComposite.TaskAssemblyTemplate) Then
            _TaskAssemblyTemplate.loadFromType(voTaskAssemblyComposite.TaskAssemblyTemplate)
        End If

        If Not IsNothing(voTaskAssemblyComposite.TaskAssemblyInstance) Then
            _TaskAssemblyInstance.loadFromType(voTaskAssemblyComposite.TaskAssemblyInstance)
        End If

    End Function
#End Region

#Region " loadToType "
    ''' <summary>
    ''' The IsNothing checks only matter after a setter has stored Nothing; in that case the
    ''' matching member of Result stays as the new service object set it.
    ''' </summary>
    Friend Function loadToType() As QuantityService.TaskAssemblyComposite
        Dim Result As New QuantityService.TaskAssemblyComposite

        If Not IsNothing(TaskAssemblyTemplate) Then
            Result.TaskAssemblyTemplate = TaskAssemblyTemplate.loadToType
        End If

        If Not IsNothing(TaskAssemblyInstance) Then
            Result.TaskAssemblyInstance = TaskAssemblyInstance.loadToType
        End If

        Return Result

    End Function
#End Region

End Class

''' <summary>
''' A public, buildable list of composites: callers can construct it, Add items and convert it with
''' loadToType. Positions run from 1 to Count.
''' </summary>
<Runtime.InteropServices.Guid("C1B0177E-E414-4EC7-B9D7-C9B203CD88A1"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmTaskAssemblyCompositeList
    Implements System.Collections.IEnumerable

    Private _Items As New Collection

#Region " Items "

    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmTaskAssemblyComposite
        Get
            Return _Items.Item(Index)

        End Get
    End Property
#End Region

#Region " Count "

    Public Function Count() As Integer
        Count = _Items.Count()
    End Function

#End Region

#Region " GetEnumerator "

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = New SBCollectionEnumerator(_Items)

    End Function

#End Region

#Region " Add "
    Public Sub Add(ByVal TaskAssemblyComposite As tcmTaskAssemblyComposite)
        _Items.Add(TaskAssemblyComposite)
    End Sub
#End Region

#Region " loadFromType "

    ''' <summary>
    ''' Appends one composite per element without clearing, after anything already added. The array
    ''' must not be Nothing.
    ''' </summary>
    Friend Function loadFromType(ByVal voTaskAssemblyComposites() As QuantityService.TaskAssemblyComposite) As Boolean
        loadFromType = True

        Dim oTaskAssemblyComposite As tcmTaskAssemblyComposite

        For Each item As QuantityService.TaskAssemblyComposite In voTaskAssemblyComposites
            oTaskAssemblyComposite = New tcmTaskAssemblyComposite
            oTaskAssemblyComposite.loadFromType(item)
            _Items.Add(oTaskAssemblyComposite)
            oTaskAssemblyComposite = Nothing
        Next

    End Function

#End Region

#Region " loadToType "

    ''' <summary>
    ''' Each composite converts its own template and instance, so the returned array holds fully
    ''' nested service objects in insertion order.
    ''' </summary>
    Friend Function loadToType() As QuantityService.TaskAssemblyComposite()
        Dim Results As New List(Of QuantityService.TaskAssemblyComposite)

        For Each oTaskAssemblyComposite As tcmTaskAssemblyComposite In _Items
            Results.Add(oTaskAssemblyComposite.loadToType)
        Next

        Return Results.ToArray()

    End Function

#End Region

End Class

''' <summary>
''' Describes one placed assembly: its type, the template it refers to, a quantity and a date range.
''' The dates are held as strings and converted at both ends.
''' </summary>
<Runtime.InteropServices.Guid("4D76FEEB-8953-401C-ACA6-B4971E452A61"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmTaskAssemblyInstance

    Private _AssemblyType As String = ""
    Private _TemplateID As String = ""
    ''' <summary>
    ''' The quantity object is created with the instance and exposed read-only, so callers edit it
    ''' in place instead of replacing it.
    ''' </summary>
    Private _Quantity As New tcmQuantity
    Private _StartDate As String = ""
    Private _EndDate As String = ""

#Region " Properties "

    Public Property AssemblyType() As String
        Get
            AssemblyType = _AssemblyType
        End Get
        Set(ByVal voAssemblyType As String)
            _AssemblyType = voAssemblyType
        End Set
    End Property

    Public Property TemplateID() As String
        Get
            TemplateID = _TemplateID
        End Get
        Set(ByVal voTemplateID As String)
            _TemplateID = voTemplateID
        End Set
    End Property

    Public ReadOnly Property Quantity() As tcmQuantity
        Get
            Quantity = _Quantity
        End Get
    End Property

    Public Property StartDate() As String
        Get
            StartDate = _StartDate
        End Get
        Set(ByVal vsStartDate As String)
            _StartDate = vsStartDate
        End Set
    End Property

    Public Property EndDate() As String
        Get
            EndDate = _EndDate
        End Get
        Set(ByVal vsEndDate As String)
            _EndDate = vsEndDate
        End Set
    End Property

#End Region

#Region " loadFromType "
    ''' <summary>
    ''' The quantity is filled in place. Dates are turned into strings with ConvertDateToXMLString
    ''' so they pass through COM as text.
    ''' </summary>
    Friend Function loadFromType(ByVal voTaskAssemblyInstance As QuantityService.TaskAssemblyInstance) As Boolean
        loadFromType = True

        If Not IsNothing(voTaskAssemblyInstance.AssemblyType) Then
            _AssemblyType = voTaskAssemblyInstance.AssemblyType
        End If

        If Not IsNothing(voTaskAssemblyInstance.TemplateID) Then
            _TemplateID = voTaskAssemblyInstance.TemplateID
        End If

        If Not IsNothing(voTaskAssemblyInstance.Quantity) Then
            _Quantity.loadFromType(voTaskAssemblyInstance.Quantity)
        End If

        If Not IsNothing(voTaskAssemblyInstance.StartDate) Then
            _StartDate = ConvertDateToXMLString(voTaskAssemblyInstance.StartDate)
        End If

        If Not IsNothing(voTaskAssemblyInstance.EndDate) Then
            _EndDate = ConvertDateToXMLString(voTaskAssemblyInstance.EndDate)
        End If

    End Function
#End Region

#Region " loadToType "
    ''' <summary>
    ''' Copies the two text fields unchanged, converts the owned quantity, and then parses the two
    ''' date strings back into dates.
    ''' </summary>
    Friend Function loadToType() As QuantityService.TaskAssemblyInstance
        Dim Result As New QuantityService.TaskAssemblyInstance
        Result.AssemblyType = AssemblyType
        Result.TemplateID = TemplateID

        If Not IsNothing(Quantity) Then
            Result.Quantity = Quantity.loadToType
        End If

        ' Each date string is converted to a nullable Date. When the conversion returns no value,
        ' the Result member is left as the new service object set it.
        Dim dStartDate As Date? = ConvertXMLStringToNullableDate(StartDate)
        If dStartDate.HasValue Then
            Result.StartDate = dStartDate.Value
        End If

        Dim dEndDate As Date? = ConvertXMLStringToNullableDate(EndDate)
        If dEndDate.HasValue Then
            Result.EndDate = dEndDate.Value
        End If

        Return Result

    End Function
#End Region

End Class

''' <summary>
''' Holds the full description of an assembly template, most of it as child wrappers created with
''' the template and exposed read-only. Only the ID, the type and the parent IDs have setters.
''' Everything else changes only through loadFromType or by editing a child in place.
''' </summary>
<Runtime.InteropServices.Guid("A44B443A-4365-4F17-AF83-F553DC38A21C"), Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.AutoDual)> _
Public Class tcmTaskAssemblyTemplate

    Private _ID As String = ""
    Private _Calculation As New tcmCalculation
    Private _AssemblyType As String = ""
    Private _Identification As New tcmAssemblyIdentification
    Private _ParentAssemblyID As String = ""
    Private _ParentAssemblyIdentification As New tcmAssemblyIdentification
    Private _ParentSpaceID As String = ""
    Private _ParentSpaceIdentification As New tcmSpaceIdentification
    ''' <summary>
    ''' PartOfTaskQuantity and QuantityPerDuration have no setter and are filled only by
    ''' loadFromType, so before loading they read as False and zero.
    ''' </summary>
    Private _PartOfTaskQuantity As Boolean
    Private _QuantityPerDuration As Double
    Private _QuantityTemplate As New tcmQuantityTemplate
    Private _LaborTemplate As New tcmLaborTemplate
    ''' <summary>
    ''' The service type calls this member Groups; loadFromType and loadToType map between the two
    ''' names.
    ''' </summary>
    Private _GroupList As New tcmGroupList
    Private _SimpleCostTemplate As New tcmSimpleCostTemplate
    '--------------------------------------------------------------------------------
    ' Instance Properties
    '--------------------------------------------------------------------------------
    '
    Public Property ID() As String
        Get
            ID = _ID
        End Get
        Set(ByVal voID As String)
            _ID = voID
        End Set
    End Property
    '
    Public ReadOnly Property Calculation() As tcmCalculation
        Get
            Calculation = _Calculation
        End Get
    End Property
    '
    Public Property AssemblyType() As String
        Get
            AssemblyType = _AssemblyType
        End Get
        Set(ByVal voAssemblyType As String)
            _AssemblyType = voAssemblyType
        End Set
    End Property
    '
    Public ReadOnly Property Identification() As tcmAssemblyIdentification
        Get
            Identification = _Identification
        End Get
    End Property
    '
    Public Property ParentAssemblyID() As String
        Get
            ParentAssemblyID = _ParentAssemblyID
        End Get
        Set(ByVal voParentAssemblyID As String)
            _ParentAssemblyID = voParentAssemblyID
        End Set
    End Property
    '
    Public ReadOnly Property ParentAssemblyIdentification() As tcmAssemblyIdentification
        Get
            ParentAssemblyIdentification = _ParentAssemblyIdentification
        End Get
    End Property
    '
    Public Property ParentSpaceID() As String
        Get
            ParentSpaceID = _ParentSpaceID
        End Get
        Set(ByVal voParentSpaceID As String)
            _ParentSpaceID = voParentSpaceID
        End Set
    End Property
    '
    Public ReadOnly Property ParentSpaceIdentification() As tcmSpaceIdentification
        Get
            ParentSpaceIdentification = _ParentSpaceIdentification
        End Get
    End Property
    '
    Public ReadOnly Property PartOfTaskQuantity() As Boolean
        Get
            PartOfTaskQuantity = _PartOfTaskQuantity
        End Get
    End Property
    '
    Public ReadOnly Property QuantityPerDuration() As Double
        Get
            QuantityPerDuration = _QuantityPerDuration
        End Get
    End Property
    '
    Public ReadOnly Property QuantityTemplate() As tcmQuantityTemplate
        Get
            QuantityTemplate = _QuantityTemplate
        End Get
    End Property
    '
    Public ReadOnly Property LaborTemplate() As tcmLaborTemplate
        Get
            LaborTemplate = _LaborTemplate
        End Get
    End Property
    '
    Public ReadOnly Property GroupList() As tcmGroupList
        Get
            GroupList = _GroupList
        End Get
    End Property
    '
    Public ReadOnly Property SimpleCostTemplate() As tcmSimpleCostTemplate
        Get
            SimpleCostTemplate = _SimpleCostTemplate
        End Get
    End Property
    '--------------------------------------------------------------------------------
    ' Public Methods
    '--------------------------------------------------------------------------------
    '
    '--------------------------------------------------------------------------------
    ' loadFromType
    '--------------------------------------------------------------------------------
    '
    Friend Function loadFromType(ByVal voTaskAssemblyTemplate As QuantityService.TaskAssemblyTemplate) _
                     As Boolean

        ' Copies the scalar fields and loads each present source child into the existing child
        ' object, so each child keeps its identity. Each branch is independent of the others, so
        ' their order does not matter. A child that is Nothing in the source keeps its current
        ' contents.
        loadFromType = True

        If Not IsNothing(voTaskAssemblyTemplate.ID) Then
            _ID = voTaskAssemblyTemplate.ID
        End If

        If Not IsNothing(voTaskAssemblyTemplate.Calculation) Then
            _Calculation.loadFromType(voTaskAssemblyTemplate.Calculation)
        End If

        If Not IsNothing(voTaskAssemblyTemplate.AssemblyType) Then
            _AssemblyType = voTaskAssemblyTemplate.AssemblyType
        End If

        If Not IsNothing(voTaskAssemblyTemplate.Identification) Then
            _Identification.loadFromType(voTaskAssemblyTemplate.Identification)
        End If

        If Not IsNothing(voTaskAssemblyTemplate.ParentAssemblyID) Then
            _ParentAssemblyID = voTaskAssemblyTemplate.ParentAssemblyID
        End If

        If Not IsNothing(voTaskAssemblyTemplate.ParentAssemblyIdentification) Then
            _ParentAssemblyIdentification.loadFromType(voTaskAssemblyTemplate.ParentAssemblyIdentification)
        End If

        If Not IsNothing(voTaskAssemblyTemplate.ParentSpaceID) Then
            _ParentSpaceID = voTaskAssemblyTemplate.ParentSpaceID
        End If

        If Not IsNothing(voTaskAssemblyTemplate.ParentSpaceIdentification) Then
            _ParentSpaceIdentification.loadFromType(voTaskAssemblyTemplate.ParentSpaceIdentification)
        End If

        If Not IsNothing(voTaskAssemblyTemplate.PartOfTaskQuantity) Then
            _PartOfTaskQuantity = voTaskAssemblyTemplate.PartOfTaskQuantity
        End If

        If Not IsNothing(voTaskAssemblyTemplate.QuantityPerDuration) Then
            _QuantityPerDuration = voTaskAssemblyTemplate.QuantityPerDuration
        End If

        If Not IsNothing(voTaskAssemblyTemplate.QuantityTemplate) Then
            _QuantityTemplate.loadFromType(voTaskAssemblyTemplate.QuantityTemplate)
        End If

        If Not IsNothing(voTaskAssemblyTemplate.LaborTemplate) Then
            _LaborTemplate.loadFromType(voTaskAssemblyTemplate.LaborTemplate)
        End If

        If Not IsNothing(voTaskAssemblyTemplate.Groups) Then
            _GroupList.loadFromType(voTaskAssemblyTemplate.Groups)
        End If

        If Not IsNothing(voTaskAssemblyTemplate.SimpleCostTemplate) Then
            _SimpleCostTemplate.loadFromType(voTaskAssemblyTemplate.SimpleCostTemplate)
        End If

    End Function

    '--------------------------------------------------------------------------------
    ' loadToType
    '--------------------------------------------------------------------------------
    '
    Friend Function loadToType() As QuantityService.TaskAssemblyTemplate
        ' Within this class the child fields are assigned only at construction, so each IsNothing
        ' check passes and every nested object is converted. Scalar fields are copied
        ' unconditionally, so a template never loaded sends False for PartOfTaskQuantity and zero
        ' for QuantityPerDuration.
        Dim Result As New QuantityService.TaskAssemblyTemplate

        Result.ID = ID

        If Not IsNothing(Calculation) Then
            Result.Calculation = Calculation.loadToType
        End If

        Result.AssemblyType = AssemblyType

        If Not IsNothing(Identification) Then
            Result.Identification = Identification.loadToType
        End If

        Result.ParentAssemblyID = ParentAssemblyID

        If Not IsNothing(ParentAssemblyIdentification) Then
            Result.ParentAssemblyIdentification = ParentAssemblyIdentification.loadToType
        End If

        Result.ParentSpaceID = ParentSpaceID

        If Not IsNothing(ParentSpaceIdentification) Then
            Result.ParentSpaceIdentification = ParentSpaceIdentification.loadToType
        End If

        Result.PartOfTaskQuantity = PartOfTaskQuantity
        Result.QuantityPerDuration = QuantityPerDuration

        If Not IsNothing(QuantityTemplate) Then
            Result.QuantityTemplate = QuantityTemplate.loadToType
        End If

        If Not IsNothing(LaborTemplate) Then
            Result.LaborTemplate = LaborTemplate.loadToType
        End If

        If Not IsNothing(GroupList) Then
            ' The group list is written back under the service member name Groups.
            Result.Groups = GroupList.loadToType
        End If

        If Not IsNothing(SimpleCostTemplate) Then
            Result.SimpleCostTemplate = SimpleCostTemplate.loadToType()
        End If

        Return Result

    End Function

End Class
