' Wraps task data from the QuantityService types in COM-visible classes that callers can read and
' edit, then turns that data back into service types. Each wrapper pulls values in with
' loadFromType and builds a new service object with loadToType, calling the same pair on its child
' wrappers. One call on a composite list therefore walks the composites, then their templates and
' instances, then locations and their assemblies. Dates are held as strings inside the wrappers
' and are converted only at these two boundaries. Lists keep their children in a 1-based VB
' Collection and hand enumeration to SBCollectionEnumerator.
Imports System.Runtime.InteropServices

Imports VelroLio.QuantityService

''' <summary>
''' The fixed Guid keeps this COM class identity stable, and AutoDual gives callers both early-bound
''' and IDispatch access. Pairs one template with one instance; both are created empty up front, so
''' neither property returns Nothing unless a caller assigns Nothing.
''' </summary>
<Guid("5177BA7A-7A60-4BA7-AB5D-3281D4185358"), ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmTaskComposite

    Private _TaskTemplate As New tcmTaskTemplate
    Private _TaskInstance As New tcmTaskInstance

    ''' <summary>
    ''' The setter replaces the reference outright, so a caller can hand in a shared template object
    ''' or Nothing; loadToType guards against the latter.
    ''' </summary>
    Public Property TaskTemplate() As tcmTaskTemplate
        Get
            TaskTemplate = _TaskTemplate
        End Get
        Set(ByVal Value As tcmTaskTemplate)
            _TaskTemplate = Value
        End Set
    End Property

    Public Property TaskInstance() As tcmTaskInstance
        Get
            TaskInstance = _TaskInstance
        End Get
        Set(ByVal Value As tcmTaskInstance)
            _TaskInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills the existing child wrappers in place rather than replacing them, so outside references
    ''' to TaskTemplate or TaskInstance see the loaded data. Children that are Nothing in the
    ''' service object leave the wrappers as they were. The returned flag is True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voTaskComposite As TaskComposite) As Boolean
        Dim blnSuccess As Boolean = True

        If Not IsNothing(voTaskComposite.TaskTemplate) Then
            _TaskTemplate.loadFromType(voTaskComposite.TaskTemplate)
        End If
        If Not IsNothing(voTaskComposite.TaskInstance) Then
            _TaskInstance.loadFromType(voTaskComposite.TaskInstance)
        End If

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Builds a new service composite on each call; a child set to Nothing through a setter is left
    ''' unset on the result instead of throwing.
    ''' </summary>
    Friend Function loadToType() As TaskComposite
        Dim voTaskComposite As New TaskComposite

        If Not IsNothing(TaskTemplate) Then
            voTaskComposite.TaskTemplate = TaskTemplate.loadToType()
        End If
        If Not IsNothing(TaskInstance) Then
            voTaskComposite.TaskInstance = TaskInstance.loadToType()
        End If

        Return voTaskComposite
    End Function

End Class

''' <summary>
''' Holds the composites of one checkout together with the checkout date, as the top-level object
''' passed to and from the service.
''' </summary>
<Guid("13C4E144-40D4-40CB-8B4D-6F4126A133C4"), ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmTaskCompositeList : Implements IEnumerable

    Private _Items As New Collection
    ''' <summary>
    ''' Holds the string form produced by ConvertDateToXMLString and stays empty until it is loaded
    ''' or set.
    ''' </summary>
    Private _CheckoutDate As String = ""

    Public Property CheckoutDate() As String
        Get
            CheckoutDate = _CheckoutDate
        End Get
        Set(ByVal Value As String)
            _CheckoutDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Index goes straight to the Collection, where an integer is 1-based, so Item(1) is the first
    ''' composite added. Items are added without keys, so a string index matches nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmTaskComposite
        Get
            Item = _Items(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Count = _Items.Count
    End Function

    ''' <summary>
    ''' Enumeration is delegated to SBCollectionEnumerator over this same Collection, which lets
    ''' both COM and For Each callers walk the items.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(_Items)
    End Function

    Public Sub Add(ByVal TaskComposite As tcmTaskComposite)
        _Items.Add(TaskComposite)
    End Sub

    ''' <summary>
    ''' Appends rather than clears, so any items already in the list stay ahead of the new ones.
    ''' TaskComposites is enumerated without a Nothing check, so the service list must carry an
    ''' array, even an empty one.
    ''' </summary>
    Friend Function loadFromType(ByVal voTaskCompositeList As TaskCompositeList) As Boolean
        Dim blnSuccess As Boolean = True

        ' Only a present date is converted; otherwise the earlier string, empty by default, is
        ' kept.
        If Not IsNothing(voTaskCompositeList.CheckoutDate) Then
            _CheckoutDate = ConvertDateToXMLString(voTaskCompositeList.CheckoutDate)
        End If

        ' Each service composite gets a fresh wrapper that is loaded before it is added, so order
        ' is preserved: element 0 of the service array becomes Item(1) here.
        For Each voTaskComposite As TaskComposite In voTaskCompositeList.TaskComposites
            Dim oTaskComposite As New tcmTaskComposite
            oTaskComposite.loadFromType(voTaskComposite)
            _Items.Add(oTaskComposite)
            ' Only the local reference is dropped; the Collection keeps the wrapper.
            oTaskComposite = Nothing
        Next

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Rebuilds the service list from scratch on each call, so the result reflects any edits made
    ''' through the wrappers since loading.
    ''' </summary>
    Friend Function loadToType() As TaskCompositeList
        Dim voTaskCompositeList As New TaskCompositeList

        ' The instance and template dates go through the nullable conversion and may be left
        ' unset. The checkout date, by contrast, is assigned on every call from whatever
        ' ConvertXMLStringToDate returns.
        voTaskCompositeList.CheckoutDate = ConvertXMLStringToDate(CheckoutDate)

        ' Items are gathered in Collection order; ToArray yields an empty array rather than
        ' Nothing when there are no items.
        Dim oTaskCompositeColl As New List(Of TaskComposite)
        For Each otTaskComposite As tcmTaskComposite In _Items
            oTaskCompositeColl.Add(otTaskComposite.loadToType)
        Next
        voTaskCompositeList.TaskComposites = oTaskCompositeColl.ToArray

        Return voTaskCompositeList
    End Function

End Class

''' <summary>
''' Code is read-only to callers and changes only through loadFromType, so a round trip sends back
''' the code the service supplied while still letting the name be edited.
''' </summary>
<Guid("9B79192A-9D8B-41E4-919E-1BB692D90FBD"), ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmTaskIdentification

    Private _Code As String = ""
    Private _Name As String = ""

    Public ReadOnly Property Code() As String
        Get
            Code = _Code
        End Get
    End Property

    Public Property Name() As String
        Get
            Name = _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property

    ''' <summary>
    ''' A field whose service value is Nothing keeps its current value, which is an empty string for
    ''' a new wrapper.
    ''' </summary>
    Friend Function loadFromType(ByVal voIdentification As TaskIdentification) As Boolean
        Dim blnSuccess As Boolean = True

        If Not IsNothing(voIdentification.Code) Then
            _Code = voIdentification.Code
        End If
        If Not IsNothing(voIdentification.Name) Then
            _Name = voIdentification.Name
        End If

        Return blnSuccess
    End Function

    Friend Function loadToType() As TaskIdentification
        Dim voIdentification As New TaskIdentification

        With voIdentification
            .Code = Code
            .Name = Name
        End With

        Return voIdentification
    End Function

End Class

''' <summary>
''' Holds one use of a task: its type, the template it refers to, its hours, its dates as strings,
''' its duration and a list of locations.
''' </summary>
<Guid("4E0D9538-8EC7-4564-9147-D5B3F42EB3AD"), ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmTaskInstance

    Private _TaskType As String = ""
    Private _TemplateID As String = ""
    Private _ResourceHours As Double
    Private _StartDate As String = ""
    Private _EndDate As String = ""
    Private _Duration As Double
    ''' <summary>
    ''' Created empty so LocationList is usable before loading; loading fills this same object.
    ''' </summary>
    Private _LocationList As New tcmTaskLocationList

    Public Property TaskType() As String
        Get
            TaskType = _TaskType
        End Get
        Set(ByVal Value As String)
            _TaskType = Value
        End Set
    End Property

    Public Property TemplateID() As String
        Get
            TemplateID = _TemplateID
        End Get
        Set(ByVal Value As String)
            _TemplateID = Value
        End Set
    End Property

    Public Property ResourceHours() As Double
        Get
            ResourceHours = _ResourceHours
        End Get
        Set(ByVal Value As Double)
            _ResourceHours = Value
        End Set
    End Property

    Public Property StartDate() As String
        Get
            StartDate = _StartDate
        End Get
        Set(ByVal Value As String)
            _StartDate = Value
        End Set
    End Property

    Public Property EndDate() As String
        Get
            EndDate = _EndDate
        End Get
        Set(ByVal Value As String)
            _EndDate = Value
        End Set
    End Property

    Public Property Duration() As Double
        Get
            Duration = _Duration
        End Get
        Set(ByVal Value As Double)
            _Duration = Value
        End Set
    End Property

    Public Property LocationList() As tcmTaskLocationList
        Get
            LocationList = _LocationList
        End Get
        Set(ByVal Value As tcmTaskLocationList)
            _LocationList = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies each present field, passing dates through ConvertDateToXMLString so the wrapper holds
    ''' them as text. Locations are appended to the existing list, not swapped in.
    ''' </summary>
    Friend Function loadFromType(ByVal voTaskInstance As TaskInstance) As Boolean
        Dim blnSuccess As Boolean = True

        If Not IsNothing(voTaskInstance.TaskType) Then
            _TaskType = voTaskInstance.TaskType
        End If
        If Not IsNothing(voTaskInstance.TemplateID) Then
            _TemplateID = voTaskInstance.TemplateID
        End If
        ' ResourceHours and Duration are numeric, and IsNothing on a boxed number returns False,
        ' so these fields are copied every time, zero included.
        If Not IsNothing(voTaskInstance.ResourceHours) Then
            _ResourceHours = voTaskInstance.ResourceHours
        End If

        If Not IsNothing(voTaskInstance.StartDate) Then
            _StartDate = ConvertDateToXMLString(voTaskInstance.StartDate)
        End If
        If Not IsNothing(voTaskInstance.EndDate) Then
            _EndDate = ConvertDateToXMLString(voTaskInstance.EndDate)
        End If
        If Not IsNothing(voTaskInstance.Duration) Then
            _Duration = voTaskInstance.Duration
        End If
        ' TaskLocations is checked here because the location list's loader walks the array without
        ' a check.
        If Not IsNothing(voTaskInstance.TaskLocations) Then
            _LocationList.loadFromType(voTaskInstance.TaskLocations)
        End If

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Strings and numbers are copied as they stand. Each date is set only when its string converts
    ''' to a value; otherwise the service field keeps its default.
    ''' </summary>
    Friend Function loadToType() As TaskInstance
        Dim voTaskInstance As New TaskInstance

        voTaskInstance.TaskType = TaskType
        voTaskInstance.TemplateID = TemplateID
        voTaskInstance.ResourceHours = ResourceHours

        Dim dtStart As Nullable(Of DateTime) = ConvertXMLStringToNullableDate(StartDate)
        If dtStart.HasValue Then
            voTaskInstance.StartDate = dtStart.Value
        End If
        Dim dtEnd As Nullable(Of DateTime) = ConvertXMLStringToNullableDate(EndDate)
        If dtEnd.HasValue Then
            voTaskInstance.EndDate = dtEnd.Value
        End If

        voTaskInstance.Duration = Duration
        ' A caller can set LocationList to Nothing, in which case TaskLocations stays unset on the
        ' result.
        If Not IsNothing(LocationList) Then
            voTaskInstance.TaskLocations = LocationList.loadToType
        End If

        Return voTaskInstance
    End Function

End Class

''' <summary>
''' One location of a task instance, with a quantity, default resource hours and a list of assembly
''' composites. Description, Duration, Quantity and DefaultResourceHours have no setters, so only
''' loadFromType changes what they hold.
''' </summary>
<Guid("1FE578ED-9DCC-4F16-A554-D811F7883374"), ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmTaskLocation

    Private _Code As String = ""
    Private _Description As String = ""
    Private _Duration As Double
    Private _DefaultResourceHours As New tcmResourceHoursList
    Private _Quantity As New tcmQuantity
    Private _AssemblyList As New tcmTaskAssemblyCompositeList

    Public Property Code() As String
        Get
            Code = _Code
        End Get
        Set(ByVal Value As String)
            _Code = Value
        End Set
    End Property

    Public ReadOnly Property Description() As String
        Get
            Description = _Description
        End Get
    End Property

    Public ReadOnly Property Duration() As Double
        Get
            Duration = _Duration
        End Get
    End Property

    Public ReadOnly Property DefaultResourceHours() As tcmResourceHoursList
        Get
            DefaultResourceHours = _DefaultResourceHours
        End Get
    End Property

    Public ReadOnly Property Quantity() As tcmQuantity
        Get
            Quantity = _Quantity
        End Get
    End Property

    Public Property AssemblyList() As tcmTaskAssemblyCompositeList
        Get
            AssemblyList = _AssemblyList
        End Get
        Set(ByVal Value As tcmTaskAssemblyCompositeList)
            _AssemblyList = Value
        End Set
    End Property

    ''' <summary>
    ''' Each child wrapper is filled independently from its own part of the service object, so the
    ''' order of these copies does not matter. Any part that is Nothing leaves the matching wrapper
    ''' untouched.
    ''' </summary>
    Friend Function loadFromType(ByVal voTaskLocation As TaskLocation) As Boolean
        Dim blnSuccess As Boolean = True

        If Not IsNothing(voTaskLocation.Code) Then
            _Code = voTaskLocation.Code
        End If
        If Not IsNothing(voTaskLocation.Description) Then
            _Description = voTaskLocation.Description
        End If
        ' As with the instance, Duration is numeric and is copied whatever its value.
        If Not IsNothing(voTaskLocation.Duration) Then
            _Duration = voTaskLocation.Duration
        End If

        If Not IsNothing(voTaskLocation.Quantity) Then
            _Quantity.loadFromType(voTaskLocation.Quantity)
        End If
        If Not IsNothing(voTaskLocation.DefaultResourceHours) Then
            _DefaultResourceHours.loadFromType(voTaskLocation.DefaultResourceHours)
        End If
        If Not IsNothing(voTaskLocation.TaskAssemblyComposites) Then
            _AssemblyList.loadFromType(voTaskLocation.TaskAssemblyComposites)
        End If

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Quantity and DefaultResourceHours are created with the object and have no setter. Only
    ''' AssemblyList, which a caller may set to Nothing, can actually be skipped below.
    ''' </summary>
    Friend Function loadToType() As TaskLocation
        Dim voTaskLocation As New TaskLocation

        voTaskLocation.Code = Code
        voTaskLocation.Description = Description
        voTaskLocation.Duration = Duration

        If Not IsNothing(Quantity) Then
            voTaskLocation.Quantity = Quantity.loadToType()
        End If
        If Not IsNothing(DefaultResourceHours) Then
            voTaskLocation.DefaultResourceHours = DefaultResourceHours.loadToType
        End If
        If Not IsNothing(AssemblyList) Then
            voTaskLocation.TaskAssemblyComposites = AssemblyList.loadToType
        End If

        Return voTaskLocation
    End Function

End Class

''' <summary>
''' Holds the locations of one instance, using the same Collection pattern as the composite list,
''' but it loads from and returns a plain array.
''' </summary>
<Guid("D0849342-291D-44A4-9438-A73736F2AF62"), ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmTaskLocationList : Implements IEnumerable

    Private _Items As New Collection

    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmTaskLocation
        Get
            Item = _Items(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Count = _Items.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(_Items)
    End Function

    Public Sub Add(ByVal TaskLocation As tcmTaskLocation)
        _Items.Add(TaskLocation)
    End Sub

    ''' <summary>
    ''' voTaskLocations must not be Nothing, since For Each over a null array throws; the instance
    ''' loader checks for this before calling. New locations are appended after any already present.
    ''' </summary>
    Friend Function loadFromType(ByVal voTaskLocations() As TaskLocation) As Boolean
        Dim blnSuccess As Boolean = True

        For Each voTaskLocation As TaskLocation In voTaskLocations
            Dim oTaskLocation As New tcmTaskLocation
            oTaskLocation.loadFromType(voTaskLocation)
            _Items.Add(oTaskLocation)
            oTaskLocation = Nothing
        Next

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Returns an empty array rather than Nothing for an empty list, so the instance always passes
    ''' an array on.
    ''' </summary>
    Friend Function loadToType() As TaskLocation()
        Dim voTaskLocationColl As New List(Of TaskLocation)
        For Each otTaskLocation As tcmTaskLocation In _Items
            voTaskLocationColl.Add(otTaskLocation.loadToType)
        Next
        Return voTaskLocationColl.ToArray
    End Function

End Class

''' <summary>
''' Describes a task in general terms: its identity, description, quantity and duration templates,
''' quantity per duration and default resources. QuantityTemplate and DefaultResourceList are
''' read-only, so loading fills the objects created here and callers cannot swap them.
''' </summary>
<Guid("3041FB07-D126-4BED-A82A-186BE717E8F3"), ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmTaskTemplate

    Private _ID As String = ""
    Private _TaskType As String = ""
    Private _Identification As New tcmTaskIdentification
    Private _Description As String = ""
    Private _QuantityTemplate As New tcmQuantityTemplate
    Private _DurationTemplate As New tcmDurationTemplate
    Private _QuantityPerDuration As Double
    Private _DefaultResourceList As New tcmResourceList
    ''' <summary>
    ''' String form of the last modification date; it is converted on load and converted back in
    ''' loadToType.
    ''' </summary>
    Private _ModifiedDate As String = ""

    Public Property ID() As String
        Get
            ID = _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property

    Public Property TaskType() As String
        Get
            TaskType = _TaskType
        End Get
        Set(ByVal Value As String)
            _TaskType = Value
        End Set
    End Property

    Public Property Identification() As tcmTaskIdentification
        Get
            Identification = _Identification
        End Get
        Set(ByVal Value As tcmTaskIdentification)
            _Identification = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Description = _Description
        End Get
        Set(ByVal Value As String)
            _Description = Value
        End Set
    End Property

    Public ReadOnly Property QuantityTemplate() As tcmQuantityTemplate
        Get
            QuantityTemplate = _QuantityTemplate
        End Get
    End Property

    Public Property DurationTemplate() As tcmDurationTemplate
        Get
            DurationTemplate = _DurationTemplate
        End Get
        Set(ByVal Value As tcmDurationTemplate)
            _DurationTemplate = Value
        End Set
    End Property

    Public Property QuantityPerDuration() As Double
        Get
            QuantityPerDuration = _QuantityPerDuration
        End Get
        Set(ByVal Value As Double)
            _QuantityPerDuration = Value
        End Set
    End Property

    Public ReadOnly Property DefaultResourceList() As tcmResourceList
        Get
            DefaultResourceList = _DefaultResourceList
        End Get
    End Property

    Public Property ModifiedDate() As String
        Get
            ModifiedDate = _ModifiedDate
        End Get
        Set(ByVal Value As String)
            _ModifiedDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Sub-objects are filled in place, and any part that is Nothing on the service side leaves the
    ''' wrapper's current value.
    ''' </summary>
    Friend Function loadFromType(ByVal voTaskTemplate As TaskTemplate) As Boolean
        Dim blnSuccess As Boolean = True

        If Not IsNothing(voTaskTemplate.ID) Then
            _ID = voTaskTemplate.ID
        End If
        If Not IsNothing(voTaskTemplate.TaskType) Then
            _TaskType = voTaskTemplate.TaskType
        End If
        If Not IsNothing(voTaskTemplate.Identification) Then
            _Identification.loadFromType(voTaskTemplate.Identification)
        End If
        If Not IsNothing(voTaskTemplate.Description) Then
            _Description = voTaskTemplate.Description
        End If
        If Not IsNothing(voTaskTemplate.QuantityTemplate) Then
            _QuantityTemplate.loadFromType(voTaskTemplate.QuantityTemplate)
        End If
        If Not IsNothing(voTaskTemplate.DurationTemplate) Then
            _DurationTemplate.loadFromType(voTaskTemplate.DurationTemplate)
        End If
        ' QuantityPerDuration is a Double, so this check never blocks the copy.
        If Not IsNothing(voTaskTemplate.QuantityPerDuration) Then
            _QuantityPerDuration = voTaskTemplate.QuantityPerDuration
        End If
        If Not IsNothing(voTaskTemplate.DefaultResources) Then
            _DefaultResourceList.loadFromType(voTaskTemplate.DefaultResources)
        End If
        If Not IsNothing(voTaskTemplate.ModifiedDate) Then
            _ModifiedDate = ConvertDateToXMLString(voTaskTemplate.ModifiedDate)
        End If

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Builds a new service template on each call; scalar fields are copied directly and child
    ''' wrappers are converted through their own loadToType.
    ''' </summary>
    Friend Function loadToType() As TaskTemplate
        Dim voTaskTemplate As New TaskTemplate

        voTaskTemplate.ID = ID
        voTaskTemplate.TaskType = TaskType
        ' Identification and DurationTemplate have setters and may be Nothing, in which case the
        ' matching service field stays unset.
        If Not IsNothing(Identification) Then
            voTaskTemplate.Identification = Identification.loadToType()
        End If
        voTaskTemplate.Description = Description
        If Not IsNothing(QuantityTemplate) Then
            voTaskTemplate.QuantityTemplate = QuantityTemplate.loadToType
        End If
        If Not IsNothing(DurationTemplate) Then
            voTaskTemplate.DurationTemplate = DurationTemplate.loadToType
        End If
        voTaskTemplate.QuantityPerDuration = QuantityPerDuration
        If Not IsNothing(DefaultResourceList) Then
            voTaskTemplate.DefaultResources = DefaultResourceList.loadToType
        End If

        ' When the string yields no date, ModifiedDate on the service template keeps its default.
        Dim dtModified As Nullable(Of DateTime) = ConvertXMLStringToNullableDate(ModifiedDate)
        If dtModified.HasValue Then
            voTaskTemplate.ModifiedDate = dtModified.Value
        End If

        Return voTaskTemplate
    End Function

End Class

''' <summary>
''' A list of templates that callers can index, count and enumerate; items enter it only through
''' loadFromType.
''' </summary>
<Guid("75A1D8FB-8BB5-4227-AF1F-629177937430"), ClassInterface(ClassInterfaceType.AutoDual)> Public Class tcmTaskTemplateList : Implements IEnumerable

    Private _Items As New Collection

    ''' <summary>
    ''' The Friend constructor means only code in this assembly can create the list, so outside
    ''' callers only receive instances made here.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Uses the same 1-based Collection indexing as the other lists, so Item(2) is the second
    ''' template loaded.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmTaskTemplate
        Get
            Item = _Items(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Count = _Items.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(_Items)
    End Function

    ''' <summary>
    ''' voTaskTemplates must not be Nothing, since For Each over a null array throws. Templates are
    ''' appended, so loading twice gives each one twice.
    ''' </summary>
    Friend Function loadFromType(ByVal voTaskTemplates() As TaskTemplate) As Boolean
        Dim blnSuccess As Boolean = True
        Dim otcmTaskTemplate As tcmTaskTemplate

        For Each voTaskTemplate As TaskTemplate In voTaskTemplates
            otcmTaskTemplate = New tcmTaskTemplate
            otcmTaskTemplate.loadFromType(voTaskTemplate)
            _Items.Add(otcmTaskTemplate)
            otcmTaskTemplate = Nothing
        Next

        Return blnSuccess
    End Function

End Class
