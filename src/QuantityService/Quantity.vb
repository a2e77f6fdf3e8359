Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class Quantity
    Inherits System.Object

    ''' <summary>
    ''' Name, UnitCode and UnitType are plain strings, with no check that the unit code agrees with
    ''' the unit type.
    ''' </summary>
    Private nameField As String

    Private unitCodeField As String

    Private unitTypeField As String

    ''' <summary>
    ''' A Double has no unset state, so Value is always written, as 0 if never set. It is formatted
    ''' invariantly, so 1.5 is "1.5" under any culture, and NaN or infinity go out as "NaN" and
    ''' "INF".
    ''' </summary>
    Private valueField As Double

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
    Public Property UnitCode() As String
      Get
        Return Me.unitCodeField
      End Get
      Set(value As String)
        Me.unitCodeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property UnitType() As String
      Get
        Return Me.unitTypeField
      End Get
      Set(value As String)
        Me.unitTypeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Value() As Double
      Get
        ' Returns the stored number unchanged; no unit conversion happens here.
        Return Me.valueField
      End Get
      Set(value As Double)
        Me.valueField = value
      End Set
    End Property
  End Class

End Namespace
