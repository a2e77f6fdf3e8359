Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class MapCoordinates
    Inherits System.Object

    ''' <summary>
    ''' Holds a map position as two string attributes. The values are stored as text with no numeric
    ''' parsing, so no range or format check on latitude or longitude takes place here.
    ''' </summary>
    Private latitudeField As String

    ''' <summary>
    ''' Callers that need a number must parse it and choose a culture, since text such as 12,5 and
    ''' 12.5 differ only in the decimal separator.
    ''' </summary>
    Private longitudeField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Latitude() As String
      Get
        Return Me.latitudeField
      End Get
      Set(value As String)
        Me.latitudeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Longitude() As String
      Get
        Return Me.longitudeField
      End Get
      Set(value As String)
        Me.longitudeField = value
      End Set
    End Property
  End Class

End Namespace
