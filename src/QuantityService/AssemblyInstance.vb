Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class AssemblyInstance
    Inherits System.Object

    ''' <summary>
    ''' The Quantity child element; Nothing leaves it out of the XML.
    ''' </summary>
    Private quantityField As Quantity

    ''' <summary>
    ''' Locations of this instance, written as a Locations element that wraps one entry per item.
    ''' </summary>
    Private locationsField() As Location

    ''' <summary>
    ''' Nested instances of the same class, so one AssemblyInstance can carry a tree of any depth.
    ''' Serializing or walking it recurses once per level.
    ''' </summary>
    Private assemblyInstanceListField() As AssemblyInstance

    ''' <summary>
    ''' Written as an attribute. Nothing in this class checks the text against any template.
    ''' </summary>
    Private templateIDField As String

    ''' <summary>
    ''' A plain String rather than AssemblyTypeEnum, so the serializer accepts any text here, not
    ''' only BUILDINGELEMENT or COMPONENT.
    ''' </summary>
    Private assemblyTypeField As String

    ''' <remarks/>
    Public Property Quantity() As Quantity
      Get
        Return Me.quantityField
      End Get
      Set(value As Quantity)
        Me.quantityField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property Locations() As Location()
      Get
        Return Me.locationsField
      End Get
      Set(value As Location())
        Me.locationsField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property AssemblyInstanceList() As AssemblyInstance()
      Get
        Return Me.assemblyInstanceListField
      End Get
      Set(value As AssemblyInstance())
        Me.assemblyInstanceListField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TemplateID() As String
      Get
        Return Me.templateIDField
      End Get
      Set(value As String)
        Me.templateIDField = value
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
  End Class

End Namespace
