Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class AssemblyTemplate
    Inherits System.Object

    ''' <summary>
    ''' Child element that carries the AssemblyClass attribute; Nothing leaves it out.
    ''' </summary>
    Private assemblyIdentificationField As AssemblyIdentification

    ''' <summary>
    ''' Child element whose only data is the ReferencedItem attribute.
    ''' </summary>
    Private classificationReferenceField As ClassificationReference

    Private quantityTemplateField As QuantityTemplate

    ''' <summary>
    ''' Cost and each template below are independent child elements. Any mix of them may be set, and
    ''' each one left as Nothing is omitted from the XML.
    ''' </summary>
    Private costField As Cost

    Private simpleCostTemplateField As SimpleCostTemplate

    ''' <summary>
    ''' SimpleCostTemplate and ComplexCostTemplate can both be set at once, because nothing in this
    ''' class makes them exclusive.
    ''' </summary>
    Private complexCostTemplateField As ComplexCostTemplate

    Private laborTemplateField As LaborTemplate

    ''' <summary>
    ''' Wrapped array of groups. The getter hands out the stored array itself, so callers that edit
    ''' its items change this template.
    ''' </summary>
    Private groupsField() As Group

    ''' <summary>
    ''' A Long attribute, so XmlSerializer always writes it. An unset template still sends ID="0",
    ''' and a reader cannot tell unset from zero.
    ''' </summary>
    Private idField As Long

    ''' <summary>
    ''' A String attribute, so unlike ID it is omitted entirely when Nothing. This class does not
    ''' link it to ID.
    ''' </summary>
    Private temporaryIDField As String

    ''' <summary>
    ''' A String rather than AssemblyTemplateTypeEnum, so any text passes through unchecked.
    ''' </summary>
    Private assemblyTypeField As String

    ''' <summary>
    ''' Attribute text; Nothing drops the attribute from the output.
    ''' </summary>
    Private descriptionField As String

    ''' <summary>
    ''' A Boolean attribute, always written as "true" or "false". A new instance reports False until
    ''' the setter is called.
    ''' </summary>
    Private hasChildAssembliesField As Boolean

    ''' <summary>
    ''' Same rule as HasChildAssemblies: a default False is always serialized, so a missing flag and
    ''' a real False look alike.
    ''' </summary>
    Private hasChildItemsField As Boolean

    ''' <remarks/>
    Public Property AssemblyIdentification() As AssemblyIdentification
      Get
        Return Me.assemblyIdentificationField
      End Get
      Set(value As AssemblyIdentification)
        Me.assemblyIdentificationField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property ClassificationReference() As ClassificationReference
      Get
        Return Me.classificationReferenceField
      End Get
      Set(value As ClassificationReference)
        Me.classificationReferenceField = value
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
    Public Property Cost() As Cost
      Get
        Return Me.costField
      End Get
      Set(value As Cost)
        Me.costField = value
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
    Public Property ComplexCostTemplate() As ComplexCostTemplate
      Get
        Return Me.complexCostTemplateField
      End Get
      Set(value As ComplexCostTemplate)
        Me.complexCostTemplateField = value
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
        Return Me.groupsField
      End Get
      Set(value As Group())
        Me.groupsField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Long
      Get
        Return Me.idField
      End Get
      Set(value As Long)
        ' Any Long is stored, including zero and negative values.
        Me.idField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TemporaryID() As String
      Get
        Return Me.temporaryIDField
      End Get
      Set(value As String)
        Me.temporaryIDField = value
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
    Public Property HasChildAssemblies() As Boolean
      Get
        Return Me.hasChildAssembliesField
      End Get
      Set(value As Boolean)
        ' The flag is stored only. Setting it does not add or check child assemblies.
        Me.hasChildAssembliesField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property HasChildItems() As Boolean
      Get
        Return Me.hasChildItemsField
      End Get
      Set(value As Boolean)
        Me.hasChildItemsField = value
      End Set
    End Property
  End Class

End Namespace
