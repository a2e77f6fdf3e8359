Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ComplexCostTemplate
    Inherits System.Object

    ''' <summary>
    ''' Wraps a list of complex cost item templates for XML serialization. The single property hands
    ''' the array in and out by reference, so callers share it. A Nothing array means the element is
    ''' not written.
    ''' </summary>
    Private complexCostItemTemplatesField() As ComplexCostItemTemplate

    ''' <remarks/>
    Public Property ComplexCostItemTemplates() As ComplexCostItemTemplate()
      Get
        Return Me.complexCostItemTemplatesField
      End Get
      Set(value As ComplexCostItemTemplate())
        Me.complexCostItemTemplatesField = value
      End Set
    End Property
  End Class

End Namespace
