Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ProjectTagNames
    Inherits System.Object

    ''' <summary>
    ''' Names are held in ten fixed slots, one field per tag. The count is fixed by these members,
    ''' so an eleventh name needs a new field and property.
    ''' </summary>
    Private tag1NameField As String

    Private tag2NameField As String

    Private tag3NameField As String

    ''' <summary>
    ''' The slots are independent. A Nothing in one slot drops only that attribute, so the output
    ''' may skip numbers, for example Tag1Name and Tag3Name present with no Tag2Name.
    ''' </summary>
    Private tag4NameField As String

    Private tag5NameField As String

    Private tag6NameField As String

    ''' <summary>
    ''' Each slot maps to an attribute named after its property. Renaming Tag7Name, or any sibling,
    ''' changes the XML that is read and written.
    ''' </summary>
    Private tag7NameField As String

    Private tag8NameField As String

    Private tag9NameField As String

    ''' <summary>
    ''' Tag10Name follows the same pattern as the other nine, with nothing here ordering or
    ''' deduplicating names across slots. The same text may sit in several slots.
    ''' </summary>
    Private tag10NameField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Tag1Name() As String
      Get
        ' The getter returns the stored string with no fallback, so an unset slot reads as
        ' Nothing.
        Return Me.tag1NameField
      End Get
      Set(value As String)
        ' The setter keeps the string as given. An empty string is written as an empty attribute,
        ' unlike Nothing, which omits it.
        Me.tag1NameField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Tag2Name() As String
      Get
        Return Me.tag2NameField
      End Get
      Set(value As String)
        Me.tag2NameField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Tag3Name() As String
      Get
        Return Me.tag3NameField
      End Get
      Set(value As String)
        Me.tag3NameField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Tag4Name() As String
      Get
        Return Me.tag4NameField
      End Get
      Set(value As String)
        Me.tag4NameField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Tag5Name() As String
      Get
        Return Me.tag5NameField
      End Get
      Set(value As String)
        Me.tag5NameField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Tag6Name() As String
      Get
        Return Me.tag6NameField
      End Get
      Set(value As String)
        Me.tag6NameField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Tag7Name() As String
      Get
        Return Me.tag7NameField
      End Get
      Set(value As String)
        Me.tag7NameField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Tag8Name() As String
      Get
        Return Me.tag8NameField
      End Get
      Set(value As String)
        Me.tag8NameField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Tag9Name() As String
      Get
        Return Me.tag9NameField
      End Get
      Set(value As String)
        Me.tag9NameField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Tag10Name() As String
      Get
        Return Me.tag10NameField
      End Get
      Set(value As String)
        ' There is no check against the other slots; assigning here affects only Tag10Name.
        Me.tag10NameField = value
      End Set
    End Property
  End Class

End Namespace
