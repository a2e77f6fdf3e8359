' Describes one unit with three string attributes, code, type and name, on a single UnitDefinition
' element, and ProjectUnitsResponse carries an array of these.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class UnitDefinition

    Inherits System.Object

    ''' <summary>
    ''' UnitCode is text compared as given, so "m" and "M" stay different codes because nothing here
    ''' normalizes case.
    ''' </summary>
    Private unitCodeField As String

    ''' <summary>
    ''' A Nothing value leaves its attribute off when written, and a missing attribute reads back as
    ''' Nothing rather than as an empty string.
    ''' </summary>
    Private unitTypeField As String

    Private unitNameField As String

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property UnitCode() As String
      Get
        Return Me.unitCodeField
      End Get
      Set(value As String)
        Me.unitCodeField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property UnitType() As String
      Get
        Return Me.unitTypeField
      End Get
      Set(value As String)
        Me.unitTypeField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property UnitName() As String
      Get
        Return Me.unitNameField
      End Get
      Set(value As String)
        Me.unitNameField = value
      End Set
    End Property
  End Class


End Namespace
