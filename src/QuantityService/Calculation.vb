Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class Calculation
    Inherits System.Object

    ''' <summary>
    ''' An Integer attribute, always written even when 0, since a value type has no Nothing to mark
    ''' it as absent.
    ''' </summary>
    Private idField As Integer

    ''' <summary>
    ''' Code, Name and Description are String attributes that are dropped from the output when
    ''' Nothing, unlike ID.
    ''' </summary>
    Private codeField As String

    Private nameField As String

    Private descriptionField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As Integer
      Get
        Return Me.idField
      End Get
      Set(value As Integer)
        ' Any Integer is stored; no range or uniqueness is enforced here.
        Me.idField = value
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
        ' Stored as given. An empty string and Nothing serialize differently: only Nothing omits
        ' the attribute.
        Me.nameField = value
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
  End Class

End Namespace
