Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class SimpleCostTemplate
    Inherits System.Object

    ''' <summary>
    ''' CostPerUnit and BasedOnQuantity are stored apart, and no cost is computed in this class.
    ''' Both Doubles are always written, as 0 when never set.
    ''' </summary>
    Private costPerUnitField As Double

    ''' <summary>
    ''' The currency is kept as free text, separate from SimpleCost's currency; nothing here keeps
    ''' the two in agreement.
    ''' </summary>
    Private costCurrencyField As String

    ''' <summary>
    ''' UnitCode and UnitType are independent strings, and neither is checked against the other.
    ''' </summary>
    Private unitCodeField As String

    Private unitTypeField As String

    ''' <summary>
    ''' BasedOnQuantity is formatted invariantly, so 2.5 is "2.5" under any culture, and a NaN goes
    ''' out as "NaN".
    ''' </summary>
    Private basedOnQuantityField As Double

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property CostPerUnit() As Double
      Get
        Return Me.costPerUnitField
      End Get
      Set(value As Double)
        Me.costPerUnitField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property CostCurrency() As String
      Get
        Return Me.costCurrencyField
      End Get
      Set(value As String)
        Me.costCurrencyField = value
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
    Public Property BasedOnQuantity() As Double
      Get
        Return Me.basedOnQuantityField
      End Get
      Set(value As Double)
        Me.basedOnQuantityField = value
      End Set
    End Property
  End Class

End Namespace
