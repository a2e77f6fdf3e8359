Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class SourceListResponse
    Inherits System.Object

    ''' <summary>
    ''' The Source array is written as a child element with one entry per item. Nothing leaves the
    ''' element out, and an empty array writes it empty.
    ''' </summary>
    Private sourcesField() As Source

    ''' <remarks/>
    Public Property Sources() As Source()
      Get
        Return Me.sourcesField
      End Get
      Set(value As Source())
        Me.sourcesField = value
      End Set
    End Property
  End Class

End Namespace
