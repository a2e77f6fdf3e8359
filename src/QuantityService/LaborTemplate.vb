Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class LaborTemplate
    Inherits System.Object

    ''' <summary>
    ''' Describes a labour rate as the time needed per unit of work, with the time unit and the work
    ''' unit each given as a string. All four values are XML attributes. The properties hold no
    ''' logic, so callers must work out any total time: for example, 0.5 per unit over 40 units
    ''' gives 20 in the time unit.
    ''' </summary>
    Private timePerUnitField As Double

    ''' <summary>
    ''' The unit for TimePerUnit. It is plain text, so nothing converts between time units here.
    ''' </summary>
    Private timeUnitField As String

    ''' <summary>
    ''' Names the unit of work the time is measured against, paired with UnitType as in
    ''' DurationTemplate.
    ''' </summary>
    Private unitCodeField As String

    Private unitTypeField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TimePerUnit() As Double
      Get
        Return Me.timePerUnitField
      End Get
      Set(value As Double)
        Me.timePerUnitField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TimeUnit() As String
      Get
        Return Me.timeUnitField
      End Get
      Set(value As String)
        Me.timeUnitField = value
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
  End Class

End Namespace
