Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ProjectTagNamesResponse
    Inherits System.Object

    ''' <summary>
    ''' The single ProjectTagNames travels as a child element in the schema namespace, not as
    ''' attributes. When Nothing, the element is left out, and a missing element on input leaves it
    ''' Nothing.
    ''' </summary>
    Private projectTagNamesField As ProjectTagNames

    ''' <remarks/>
    Public Property ProjectTagNames() As ProjectTagNames
      Get
        Return Me.projectTagNamesField
      End Get
      Set(value As ProjectTagNames)
        Me.projectTagNamesField = value
      End Set
    End Property
  End Class

End Namespace
