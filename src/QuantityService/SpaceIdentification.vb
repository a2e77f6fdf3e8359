Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class SpaceIdentification
    Inherits System.Object

    ''' <summary>
    ''' Locations is the only member without XmlAttribute, so it becomes a child element holding one
    ''' Location per item, while the other three are attributes on the same element. Nothing omits
    ''' it.
    ''' </summary>
    Private locationsField() As Location

    ''' <summary>
    ''' Code, Name and Group are independent strings, and none is checked here against the
    ''' locations.
    ''' </summary>
    Private codeField As String

    Private nameField As String

    Private groupField As String

    ''' <remarks/>
    Public Property Locations() As Location()
      Get
        ' Returns the stored array itself, so changes to its items alter this object.
        Return Me.locationsField
      End Get
      Set(value As Location())
        Me.locationsField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Code() As String
      Get
        Return Me.codeField
      End Get
      Set(value As String)
        Me.codeField = value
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
    Public Property Group() As String
      Get
        Return Me.groupField
      End Get
      Set(value As String)
        ' Group is free text, and nothing here ties its value to a ProjectGroup.
        Me.groupField = value
      End Set
    End Property
  End Class

End Namespace
