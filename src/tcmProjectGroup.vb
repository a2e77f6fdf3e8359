' Exposes the project groups the quantity service returns as a read-only list of group records
' with ID, name and access rights. tcmProjectGroupList.loadFromType reads the response's
' empty-group flag and builds one tcmProjectGroup per record, and each group fills itself through
' its own loadFromType. AllowEmptyGroups is the only value outside callers can change.
Imports System.Runtime.InteropServices

<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("E2EBE47B-7AA0-4C3A-ACDC-6C17A8DA13F3")> _
Public Class tcmProjectGroup

    ' local variable(s) to hold property value(s)
    Private _ID As String                     'property value
    Private _Name As String                     'property value
    Private _AccessRights As String                     'property value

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

    Public ReadOnly Property AccessRights() As String
        Get
            Return _AccessRights
        End Get
    End Property
    ''' <summary>
    ''' These fields have no initial value, so a property stays Nothing when the record omits it,
    ''' unlike the "" defaults used in the other classes. Always returns True.
    ''' </summary>
    Friend Function loadFromType(ByVal voItem As QuantityService.ProjectGroup) As Boolean
        Dim RetValue As Boolean = True

        If Not IsNothing(voItem.ID) Then
            _ID = voItem.ID
        End If

        If Not IsNothing(voItem.Name) Then
            _Name = voItem.Name
        End If

        If Not IsNothing(voItem.AccessRights) Then
            _AccessRights = voItem.AccessRights
        End If

        Return RetValue
    End Function

End Class

<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("C4FBF2AE-7A01-4070-B53C-C7767F21955C")> _
Public Class tcmProjectGroupList
    Implements IEnumerable

    ''' <summary>
    ''' VB Collection, read by 1-based position through Item, since groups are added without keys.
    ''' </summary>
    Private _Items As New Collection                     'collection of tcmProjectGroup Objects
    Private _AllowEmptyGroups As Boolean

    Friend Sub New()

    End Sub

    ''' <summary>
    ''' loadFromType replaces this value whenever the response carries AllowEmptyGroup, overriding
    ''' anything a caller set before.
    ''' </summary>
    Public Property AllowEmptyGroups() As Boolean
        Get
            Return _AllowEmptyGroups
        End Get
        Set(ByVal Value As Boolean)
            _AllowEmptyGroups = Value
        End Set
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmProjectGroup
        Get
            Return _Items.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Return _Items.Count()
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(_Items)
    End Function

    Friend Function loadFromType(ByVal voList As QuantityService.ProjectGroupListResponse) As Boolean
        Dim RetValue As Boolean = True
        Dim oItem As tcmProjectGroup

        If Not IsNothing(voList.AllowEmptyGroup) Then
            _AllowEmptyGroups = voList.AllowEmptyGroup
        End If

        ' Groups are appended in service order without clearing the list; a Nothing ProjectGroups
        ' array makes the loop throw.
        For Each oRecord As QuantityService.ProjectGroup In voList.ProjectGroups
            oItem = New tcmProjectGroup
            oItem.loadFromType(oRecord)
            _Items.Add(oItem)
            ' Only drops the local reference; the group is still held by _Items.
            oItem = Nothing
        Next

        Return RetValue
    End Function
End Class
