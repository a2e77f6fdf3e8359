Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class PostalAddress
    Inherits System.Object

    ''' <summary>
    ''' Holds a postal address as four string attributes of one XML element: street address, town,
    ''' postal code and country. Project2 refers to it as a child element. Each property stores its
    ''' value unchanged, so empty or Nothing parts are kept as given.
    ''' </summary>
    Private addressField As String

    Private townField As String

    ''' <summary>
    ''' Kept as a string, not a number, so leading zeros in a code such as 01234 survive a round
    ''' trip.
    ''' </summary>
    Private postalCodeField As String

    ''' <summary>
    ''' Free text; nothing here maps it to a standard country code.
    ''' </summary>
    Private countryField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Address() As String
      Get
        Return Me.addressField
      End Get
      Set(value As String)
        Me.addressField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Town() As String
      Get
        Return Me.townField
      End Get
      Set(value As String)
        Me.townField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property PostalCode() As String
      Get
        Return Me.postalCodeField
      End Get
      Set(value As String)
        Me.postalCodeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Country() As String
      Get
        Return Me.countryField
      End Get
      Set(value As String)
        Me.countryField = value
      End Set
    End Property
  End Class

End Namespace
