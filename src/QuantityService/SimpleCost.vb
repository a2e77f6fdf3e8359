Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class SimpleCost
    Inherits System.Object

    ''' <summary>
    ''' Value is a Double, so amounts carry binary floating-point rounding; for example, 0.1 + 0.2
    ''' is not exactly 0.3. It is always written, as 0 when unset.
    ''' </summary>
    Private valueField As Double

    ''' <summary>
    ''' ValueType and CostCurrency are free strings. Nothing here checks ValueType or converts
    ''' between currencies.
    ''' </summary>
    Private valueTypeField As String

    Private costCurrencyField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Value() As Double
      Get
        Return Me.valueField
      End Get
      Set(value As Double)
        Me.valueField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ValueType() As String
      Get
        Return Me.valueTypeField
      End Get
      Set(value As String)
        Me.valueTypeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property CostCurrency() As String
      Get
        Return Me.costCurrencyField
      End Get
      Set(value As String)
        ' A Nothing currency drops its attribute, while Value is still written.
        Me.costCurrencyField = value
      End Set
    End Property
  End Class

End Namespace
