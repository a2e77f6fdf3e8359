Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class Cost
    Inherits System.Object

    ''' <summary>
    ''' Carries a single simple cost as a child XML element. The property only stores and returns
    ''' the reference, with no check. Nothing is accepted, and the element is then left out on
    ''' serialization.
    ''' </summary>
    Private simpleCostField As SimpleCost

    ''' <remarks/>
    Public Property SimpleCost() As SimpleCost
      Get
        Return Me.simpleCostField
      End Get
      Set(value As SimpleCost)
        Me.simpleCostField = value
      End Set
    End Property
  End Class

End Namespace
