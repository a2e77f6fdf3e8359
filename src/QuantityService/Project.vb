' Describes a project as XML. Project nests Summary, PostalAddress and MapCoordinates as child
' elements, and keeps its identity, naming, type, flags and counts as attributes; Summary in turn
' holds three dates as attributes. The project list responses carry arrays of Project, so
' XmlSerializer builds these objects when reading such a response. Setters only store values, and
' nothing checks dates against each other or counts against the data they describe.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Class Project
    Inherits System.Object

    ''' <summary>
    ''' Description is the only string written as a child element; the other strings are attributes
    ''' on the Project element itself.
    ''' </summary>
    Private descriptionField As String

    ''' <summary>
    ''' Summary, PostalAddress and MapCoordinates are child elements that are left out when Nothing,
    ''' so readers must test each one before use.
    ''' </summary>
    Private summaryField As Summary

    Private postalAddressField As PostalAddress

    Private mapCoordinatesField As MapCoordinates

    ''' <summary>
    ''' ID is a Long attribute, so the XML value must be a whole number within the 64-bit range. A
    ''' missing attribute reads as 0.
    ''' </summary>
    Private idField As Long

    Private nameField As String

    Private projectNumberField As String

    ''' <summary>
    ''' Version is kept as text, so a value like 1.10 stays distinct from 1.1 and is never compared
    ''' numerically here.
    ''' </summary>
    Private versionField As String

    ''' <summary>
    ''' CreationDate is a Date attribute with no Specified companion, so it is written on every
    ''' save. An unset value goes out as the minimum Date rather than being left off.
    ''' </summary>
    Private creationDateField As Date

    Private classificationSystemField As String

    Private projectTypeField As String

    Private buildingTypeField As String

    ''' <summary>
    ''' AccessRights is free text, and nothing in this class enforces or interprets it.
    ''' </summary>
    Private accessRightsField As String

    ''' <summary>
    ''' Boolean attributes read "true", "false", "1" or "0". A missing one reads as False, so an
    ''' absent IsActive cannot be told apart from an inactive project.
    ''' </summary>
    Private isActiveField As Boolean

    ''' <summary>
    ''' UniqueCodes is only a stored flag; no code here checks any codes for uniqueness.
    ''' </summary>
    Private uniqueCodesField As Boolean

    Private projectGroupField As String

    ''' <summary>
    ''' The counts are Long attributes stored as sent, and none of them is derived from or checked
    ''' against other data.
    ''' </summary>
    Private buildingElementCountField As Long

    Private componentCountField As Long

    Private itemCountField As Long

    ''' <remarks/>
    Public Property Description() As String
      Get
        Return Me.descriptionField
      End Get
      Set(value As String)
        Me.descriptionField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property Summary() As Summary
      Get
        Return Me.summaryField
      End Get
      Set(value As Summary)
        Me.summaryField = value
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
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Long
      Get
        Return Me.idField
      End Get
      Set(value As Long)
        Me.idField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Name() As String
      Get
        Return Me.nameField
      End Get
      Set(value As String)
        Me.nameField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ProjectNumber() As String
      Get
        Return Me.projectNumberField
      End Get
      Set(value As String)
        Me.projectNumberField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Version() As String
      Get
        Return Me.versionField
      End Get
      Set(value As String)
        Me.versionField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property CreationDate() As Date
      Get
        Return Me.creationDateField
      End Get
      Set(value As Date)
        Me.creationDateField = value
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
        Me.itemCountField = value
      End Set
    End Property
  End Class

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Class Summary
    Inherits System.Object

    ''' <summary>
    ''' Summary dates follow the same rule as CreationDate: each is written even when unset, as the
    ''' minimum Date, and a missing attribute reads back as that value.
    ''' </summary>
    Private tenderDateField As Date

    Private constructionStartDateField As Date

    ''' <summary>
    ''' No ordering between the dates is enforced, so an end date before the start date passes
    ''' through unchanged.
    ''' </summary>
    Private constructionEndDateField As Date

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TenderDate() As Date
      Get
        Return Me.tenderDateField
      End Get
      Set(value As Date)
        Me.tenderDateField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ConstructionStartDate() As Date
      Get
        Return Me.constructionStartDateField
      End Get
      Set(value As Date)
        Me.constructionStartDateField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ConstructionEndDate() As Date
      Get
        Return Me.constructionEndDateField
      End Get
      Set(value As Date)
        Me.constructionEndDateField = value
      End Set
    End Property
  End Class

End Namespace
