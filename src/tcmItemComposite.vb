' Wraps item-composite data from the quantity service in read-only objects for outside callers. A
' list holds one composite per service record, and each composite pairs an item template with an
' item instance, which in turn carries a quantity. Filling runs top-down: the list's loadFromType
' builds a composite per record, the composite fills its ready-made template and instance, and the
' instance fills its quantity. Friend constructors mean these objects are only built inside the
' assembly.
Imports System.Runtime.InteropServices

<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("6211983C-03CA-4D57-921C-3D26A0EE21B5")> _
Public Class tcmItemComposite

    ''' <summary>
    ''' Created with the object, so ItemTemplate and ItemInstance never return Nothing, even when
    ''' the service record lacks them.
    ''' </summary>
    Private proItemTemplate As New tcmItemTemplate

    Private proItemInstance As New tcmItemInstance

    Friend Sub New()

    End Sub

    Public ReadOnly Property ItemTemplate() As tcmItemTemplate
        Get
            Return proItemTemplate
        End Get
    End Property

    Public ReadOnly Property ItemInstance() As tcmItemInstance
        Get
            Return proItemInstance
        End Get
    End Property

    ''' <summary>
    ''' Fills the existing sub-objects in place rather than replacing them, so a missing part keeps
    ''' its empty default. Always returns True.
    ''' </summary>
    Friend Function loadFromType(ByVal voItemComposite As QuantityService.ItemComposite) As Boolean
        Dim RetValue As Boolean = True

        If Not IsNothing(voItemComposite.ItemTemplate) Then
            proItemTemplate.loadFromType(voItemComposite.ItemTemplate)
        End If

        If Not IsNothing(voItemComposite.ItemInstance) Then
            proItemInstance.loadFromType(voItemComposite.ItemInstance)
        End If

        Return RetValue
    End Function
End Class


<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("14C7D911-7D2D-41B4-83CA-EBBBE18339B3")> _
Public Class tcmItemCompositeList
    Implements IEnumerable

    ''' <summary>
    ''' VB Collection, so Item takes a 1-based position or a string key; loadFromType adds without
    ''' keys, so only positions apply.
    ''' </summary>
    Private prcItemComposites As New Collection

    Friend Sub New()

    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmItemComposite
        Get
            Return prcItemComposites.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Return prcItemComposites.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(prcItemComposites)
    End Function

    ''' <summary>
    ''' Appends one composite per entry in array order without clearing the list, so a second call
    ''' adds duplicates; a Nothing array makes For Each throw.
    ''' </summary>
    Friend Function loadFromType(ByVal voItemComposites() As QuantityService.ItemComposite) As Boolean

        Dim loItmCmp As tcmItemComposite
        Dim RetValue As Boolean = True

        For Each oItmCmp As QuantityService.ItemComposite In voItemComposites
            loItmCmp = New tcmItemComposite
            loItmCmp.loadFromType(oItmCmp)
            prcItemComposites.Add(loItmCmp)
        Next

        Return RetValue
    End Function

End Class

<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("52C970F7-399A-4181-AB16-2A26EFCEEBAF")> _
Public Class tcmItemInstance

    Private _TemplateID As String = ""
    Private proQuantity As New tcmQuantity

    Friend Sub New()

    End Sub

    Public ReadOnly Property TemplateID() As String
        Get
            Return _TemplateID
        End Get
    End Property

    Public ReadOnly Property Quantity() As tcmQuantity
        Get
            Return proQuantity
        End Get
    End Property

    ''' <summary>
    ''' TemplateID stays "" and Quantity keeps its defaults when the record omits them. Always
    ''' returns True.
    ''' </summary>
    Friend Function loadFromType(ByVal voItemInstance As QuantityService.ItemInstance) As Boolean
        Dim RetValue As Boolean = True

        If Not IsNothing(voItemInstance.TemplateID) Then
            _TemplateID = voItemInstance.TemplateID
        End If

        If Not IsNothing(voItemInstance.Quantity) Then
            proQuantity.loadFromType(voItemInstance.Quantity)
        End If

        Return RetValue
    End Function
End Class
