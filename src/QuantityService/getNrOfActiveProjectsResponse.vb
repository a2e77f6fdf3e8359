Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class getNrOfActiveProjectsResponse
    Inherits System.Object

    ''' <summary>
    ''' An Integer attribute that is always written, as 0 when unset. A value outside Int32 range
    ''' makes XmlSerializer throw an InvalidOperationException on read.
    ''' </summary>
    Private totalField As Integer

    ''' <summary>
    ''' Stored as given. Nothing in this class keeps Used at or below Total.
    ''' </summary>
    Private usedField As Integer

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Total() As Integer
      Get
        Return Me.totalField
      End Get
      Set(value As Integer)
        Me.totalField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Used() As Integer
      Get
        Return Me.usedField
      End Get
      Set(value As Integer)
        Me.usedField = value
      End Set
    End Property
  End Class

End Namespace
