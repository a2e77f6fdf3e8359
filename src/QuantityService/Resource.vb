Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class Resource
    Inherits System.Object

    ''' <summary>
    ''' ID and Code are separate string attributes, and neither is checked here for presence or
    ''' uniqueness.
    ''' </summary>
    Private idField As String

    Private codeField As String

    ''' <summary>
    ''' Count and Availability are Integers. An attribute value such as "1.5", or one beyond the
    ''' Integer range, makes deserialization fail rather than round.
    ''' </summary>
    Private countField As Integer

    ''' <summary>
    ''' Availability is written as 0 when never set, the same as an explicit zero.
    ''' </summary>
    Private availabilityField As Integer

    ''' <summary>
    ''' HoursPerQuantity is a Double that is always written, as 0 when unset. Nothing in this class
    ''' multiplies it by Count or by any quantity.
    ''' </summary>
    Private hoursPerQuantityField As Double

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
    Public Property Count() As Integer
      Get
        Return Me.countField
      End Get
      Set(value As Integer)
        Me.countField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Availability() As Integer
      Get
        Return Me.availabilityField
      End Get
      Set(value As Integer)
        Me.availabilityField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property HoursPerQuantity() As Double
      Get
        Return Me.hoursPerQuantityField
      End Get
      Set(value As Double)
        Me.hoursPerQuantityField = value
      End Set
    End Property
  End Class

End Namespace
