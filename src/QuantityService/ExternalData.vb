Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ExternalData
    Inherits System.Object

    ''' <summary>
    ''' Records a piece of external data together with where it came from: source, user, creation
    ''' time, name and the data itself. All five are written as attributes of one XML element. The
    ''' properties only store and return their fields, so the class keeps no rules of its own
    ''' between them.
    ''' </summary>
    Private sourceField As String

    Private userField As String

    ''' <summary>
    ''' A Date, so it cannot be Nothing. XmlSerializer writes it as an xs:dateTime text value in the
    ''' attribute.
    ''' </summary>
    Private creationTimeField As Date

    Private nameField As String

    ''' <summary>
    ''' The payload is a single string attribute, so any structured content must be turned into text
    ''' by the caller. XmlSerializer escapes characters such as quotes and angle brackets when
    ''' writing it.
    ''' </summary>
    Private dataField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Source() As String
      Get
        Return Me.sourceField
      End Get
      Set(value As String)
        Me.sourceField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property User() As String
      Get
        Return Me.userField
      End Get
      Set(value As String)
        Me.userField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property CreationTime() As Date
      Get
        Return Me.creationTimeField
      End Get
      Set(value As Date)
        Me.creationTimeField = value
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
    Public Property Data() As String
      Get
        Return Me.dataField
      End Get
      Set(value As String)
        Me.dataField = value
      End Set
    End Property
  End Class

End Namespace
