Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class Project2
    Inherits System.Object

    ''' <summary>
    ''' Describes one project as an XML element. Its identification, postal address, map
    ''' coordinates, schedule and status list are child elements, while the ID, descriptive texts,
    ''' flags and counts are attributes. Every property reads and writes only its own backing field,
    ''' so no property derives from another and the counts are not recomputed from any item data
    ''' here. Members of reference type may be Nothing; members of value type cannot.
    ''' </summary>
    Private identificationField As ProjectIdentification

    ''' <summary>
    ''' Shares the PostalAddress object passed in rather than copying it, so later edits to that
    ''' object change this project's address too.
    ''' </summary>
    Private postalAddressField As PostalAddress

    Private mapCoordinatesField As MapCoordinates

    Private scheduleField As ProjectSchedule

    ''' <summary>
    ''' An array, so a project can carry several statuses. It is returned by reference, so edits
    ''' made by a caller show in this object.
    ''' </summary>
    Private statusField() As Status

    ''' <summary>
    ''' A Long attribute, so an ID above Integer.MaxValue, such as 3000000000, still fits.
    ''' </summary>
    Private idField As Long

    Private descriptionField As String

    ''' <summary>
    ''' Project group, classification system, project type and building type are plain strings, with
    ''' no lookup against any list.
    ''' </summary>
    Private projectGroupField As String

    Private classificationSystemField As String

    Private projectTypeField As String

    Private buildingTypeField As String

    ''' <summary>
    ''' Access rights arrive as free text; this class interprets nothing and grants nothing.
    ''' </summary>
    Private accessRightsField As String

    ''' <summary>
    ''' A Boolean, written by XmlSerializer as true or false.
    ''' </summary>
    Private isActiveField As Boolean

    ''' <summary>
    ''' A location code held as text. Nothing checks that it matches the Code of any Location.
    ''' </summary>
    Private defaultLocationCodeField As String

    ''' <summary>
    ''' A flag only; this class does not test whether the codes in the project are in fact unique.
    ''' </summary>
    Private uniqueCodesField As Boolean

    ''' <summary>
    ''' The three counts are separate Long attributes set by whoever fills the object. They are not
    ''' sums kept in step with the project's contents.
    ''' </summary>
    Private buildingElementCountField As Long

    Private componentCountField As Long

    Private itemCountField As Long

    ''' <remarks/>
    Public Property Identification() As ProjectIdentification
      Get
        Return Me.identificationField
      End Get
      Set(value As ProjectIdentification)
        Me.identificationField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property PostalAddress() As PostalAddress
      Get
        Return Me.postalAddressField
      End Get
      Set(value As PostalAddress)
        Me.postalAddressField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property MapCoordinates() As MapCoordinates
      Get
        Return Me.mapCoordinatesField
      End Get
      Set(value As MapCoordinates)
        Me.mapCoordinatesField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property Schedule() As ProjectSchedule
      Get
        Return Me.scheduleField
      End Get
      Set(value As ProjectSchedule)
        Me.scheduleField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property Status() As Status()
      Get
        Return Me.statusField
      End Get
      Set(value As Status())
        Me.statusField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Long
      Get
        ' ID is held apart from Identification, and this class does not tie the two together.
        Return Me.idField
      End Get
      Set(value As Long)
        Me.idField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Description() As String
      Get
        Return Me.descriptionField
      End Get
      Set(value As String)
        Me.descriptionField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ProjectGroup() As String
      Get
        Return Me.projectGroupField
      End Get
      Set(value As String)
        Me.projectGroupField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ClassificationSystem() As String
      Get
        Return Me.classificationSystemField
      End Get
      Set(value As String)
        Me.classificationSystemField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ProjectType() As String
      Get
        Return Me.projectTypeField
      End Get
      Set(value As String)
        Me.projectTypeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property BuildingType() As String
      Get
        Return Me.buildingTypeField
      End Get
      Set(value As String)
        Me.buildingTypeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property AccessRights() As String
      Get
        Return Me.accessRightsField
      End Get
      Set(value As String)
        Me.accessRightsField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property IsActive() As Boolean
      Get
        Return Me.isActiveField
      End Get
      Set(value As Boolean)
        Me.isActiveField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property DefaultLocationCode() As String
      Get
        Return Me.defaultLocationCodeField
      End Get
      Set(value As String)
        Me.defaultLocationCodeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property UniqueCodes() As Boolean
      Get
        Return Me.uniqueCodesField
      End Get
      Set(value As Boolean)
        Me.uniqueCodesField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property BuildingElementCount() As Long
      Get
        Return Me.buildingElementCountField
      End Get
      Set(value As Long)
        Me.buildingElementCountField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ComponentCount() As Long
      Get
        Return Me.componentCountField
      End Get
      Set(value As Long)
        Me.componentCountField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ItemCount() As Long
      Get
        Return Me.itemCountField
      End Get
      Set(value As Long)
        ' Stored as given, so a negative count is not rejected.
        Me.itemCountField = value
      End Set
    End Property
  End Class

End Namespace
