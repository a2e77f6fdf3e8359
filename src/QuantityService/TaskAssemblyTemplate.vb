Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class TaskAssemblyTemplate
    Inherits System.Object

    ''' <summary>
    ''' A child element. It stays Nothing when the element is absent.
    ''' </summary>
    Private calculationField As Calculation

    ''' <summary>
    ''' Both this field and the next have the type AssemblyIdentification. They are told apart in
    ''' the XML only by element name, Identification or ParentAssemblyIdentification.
    ''' </summary>
    Private identificationField As AssemblyIdentification

    Private parentAssemblyIdentificationField As AssemblyIdentification

    ''' <summary>
    ''' A child element of type SpaceIdentification, held separately from the ParentSpaceID
    ''' attribute string.
    ''' </summary>
    Private parentSpaceIdentificationField As SpaceIdentification

    Private quantityTemplateField As QuantityTemplate

    Private laborTemplateField As LaborTemplate

    ''' <summary>
    ''' XmlSerializer keeps this array inside a wrapper element named Groups, with one child per
    ''' item. A missing wrapper leaves Nothing, while an empty wrapper gives a zero-length array, so
    ''' readers must handle both.
    ''' </summary>
    Private groupsField() As Group

    Private simpleCostTemplateField As SimpleCostTemplate

    ''' <summary>
    ''' An attribute string. Nothing in this class checks that it is unique or non-empty.
    ''' </summary>
    Private idField As String

    Private assemblyTypeField As String

    ''' <summary>
    ''' Stored separately from ParentAssemblyIdentification, so setting one never updates the other
    ''' and the two can disagree.
    ''' </summary>
    Private parentAssemblyIDField As String

    ''' <summary>
    ''' Kept apart from ParentSpaceIdentification in the same way that ParentAssemblyID is kept
    ''' apart from its element.
    ''' </summary>
    Private parentSpaceIDField As String

    ''' <summary>
    ''' A Boolean attribute that is always written, as "false" when unset. A missing attribute reads
    ''' back as False, so absent and false cannot be told apart.
    ''' </summary>
    Private partOfTaskQuantityField As Boolean

    ''' <summary>
    ''' A Double attribute that is always written, as 0 when unset. XmlSerializer writes it in the
    ''' invariant xs:double form, so the machine's culture does not change the decimal separator.
    ''' </summary>
    Private quantityPerDurationField As Double

    ''' <remarks/>
    Public Property Calculation() As Calculation
      Get
        Return Me.calculationField
      End Get
      Set(value As Calculation)
        Me.calculationField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property Identification() As AssemblyIdentification
      Get
        Return Me.identificationField
      End Get
      Set(value As AssemblyIdentification)
        Me.identificationField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property ParentAssemblyIdentification() As AssemblyIdentification
      Get
        Return Me.parentAssemblyIdentificationField
      End Get
      Set(value As AssemblyIdentification)
        Me.parentAssemblyIdentificationField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property ParentSpaceIdentification() As SpaceIdentification
      Get
        Return Me.parentSpaceIdentificationField
      End Get
      Set(value As SpaceIdentification)
        Me.parentSpaceIdentificationField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property QuantityTemplate() As QuantityTemplate
      Get
        Return Me.quantityTemplateField
      End Get
      Set(value As QuantityTemplate)
        Me.quantityTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property LaborTemplate() As LaborTemplate
      Get
        Return Me.laborTemplateField
      End Get
      Set(value As LaborTemplate)
        Me.laborTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property Groups() As Group()
      Get
        ' Returns the stored array itself, not a copy. A caller that changes an element changes
        ' this template.
        Return Me.groupsField
      End Get
      Set(value As Group())
        ' Keeps the caller's array reference, so later changes the caller makes to that array show
        ' up here.
        Me.groupsField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property SimpleCostTemplate() As SimpleCostTemplate
      Get
        Return Me.simpleCostTemplateField
      End Get
      Set(value As SimpleCostTemplate)
        Me.simpleCostTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As String
      Get
        Return Me.idField
      End Get
      Set(value As String)
        Me.idField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property AssemblyType() As String
      Get
        Return Me.assemblyTypeField
      End Get
      Set(value As String)
        Me.assemblyTypeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ParentAssemblyID() As String
      Get
        Return Me.parentAssemblyIDField
      End Get
      Set(value As String)
        Me.parentAssemblyIDField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ParentSpaceID() As String
      Get
        Return Me.parentSpaceIDField
      End Get
      Set(value As String)
        Me.parentSpaceIDField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property PartOfTaskQuantity() As Boolean
      Get
        Return Me.partOfTaskQuantityField
      End Get
      Set(value As Boolean)
        Me.partOfTaskQuantityField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property QuantityPerDuration() As Double
      Get
        Return Me.quantityPerDurationField
      End Get
      Set(value As Double)
        Me.quantityPerDurationField = value
      End Set
    End Property
  End Class

End Namespace
