Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ResourceHours
    Inherits System.Object

    ''' <summary>
    ''' ID is a free string; nothing in this class links it to a Resource's ID.
    ''' </summary>
    Private idField As String

    ''' <summary>
    ''' Hours is always written, as 0 when never set, so a reader sees no difference between zero
    ''' hours and no value.
    ''' </summary>
    Private hoursField As Double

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
    Public Property Hours() As Double
      Get
        Return Me.hoursField
      End Get
      Set(value As Double)
        Me.hoursField = value
      End Set
    End Property
  End Class

End Namespace
