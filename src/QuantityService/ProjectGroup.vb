Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ProjectGroup
    Inherits System.Object

    ''' <summary>
    ''' Backs the ID attribute. The attribute's XML name comes from the property name, so renaming
    ''' ID changes what is read and written. A Nothing value leaves the attribute out of the output.
    ''' </summary>
    Private idField As String

    ''' <summary>
    ''' When the Name attribute is absent on input, this field stays Nothing.
    ''' </summary>
    Private nameField As String

    ''' <summary>
    ''' Holds free text with no check on its content; whatever string the attribute carries is
    ''' stored as it is.
    ''' </summary>
    Private accessRightsField As String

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
    Public Property AccessRights() As String
      Get
        Return Me.accessRightsField
      End Get
      Set(value As String)
        Me.accessRightsField = value
      End Set
    End Property
  End Class

End Namespace
