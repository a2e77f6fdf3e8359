Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ProjectIdentification
    Inherits System.Object

    ''' <summary>
    ''' Number and Version are both strings, so leading zeros or mixed text survive a round trip
    ''' unchanged.
    ''' </summary>
    Private numberField As String

    Private versionField As String

    Private nameField As String

    ''' <summary>
    ''' A Date attribute is always written, even if it was never set. In that case it carries
    ''' DateTime.MinValue, and a missing attribute on input leaves the same default, so the two
    ''' cases look alike.
    ''' </summary>
    Private creationDateField As Date

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Number() As String
      Get
        Return Me.numberField
      End Get
      Set(value As String)
        Me.numberField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Version() As String
      Get
        Return Me.versionField
      End Get
      Set(value As String)
        Me.versionField = value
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
    Public Property CreationDate() As Date
      Get
        ' The stored DateTime's Kind decides whether an offset, a trailing Z or neither is written
        ' in the xs:dateTime text.
        Return Me.creationDateField
      End Get
      Set(value As Date)
        ' Any Date is accepted as given, with no range check.
        Me.creationDateField = value
      End Set
    End Property
  End Class

End Namespace
