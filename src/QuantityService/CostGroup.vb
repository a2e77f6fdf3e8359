Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class CostGroup
    Inherits System.Object

    ''' <summary>
    ''' Describes a cost group as four XML attributes on its element: a code, a name, a time flag
    ''' and an employer expense percentage. Each property passes its value straight to its backing
    ''' field, so no value is validated or normalised here.
    ''' </summary>
    Private codeField As String

    Private nameField As String

    ''' <summary>
    ''' A Boolean, so unlike the string attributes beside it, it can never be Nothing. XmlSerializer
    ''' writes it as true or false.
    ''' </summary>
    Private timeField As Boolean

    ''' <summary>
    ''' Held as a Double with no range check. The code does not fix whether 25 or 0.25 stands for a
    ''' quarter, so callers must agree on the scale.
    ''' </summary>
    Private employerExpensePercentField As Double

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
        Me.nameField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Time() As Boolean
      Get
        Return Me.timeField
      End Get
      Set(value As Boolean)
        Me.timeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property EmployerExpensePercent() As Double
      Get
        Return Me.employerExpensePercentField
      End Get
      Set(value As Double)
        Me.employerExpensePercentField = value
      End Set
    End Property
  End Class

End Namespace
