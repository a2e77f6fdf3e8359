' Holds an array of ItemComposite, each with an ItemTemplate and an ItemInstance, as one XML
' element read and written by XmlSerializer.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ChildItemQuantityListResponse

    Inherits System.Object

    ''' <summary>
    ''' Nothing if the element was missing. A present but empty element yields a zero-length array
    ''' instead.
    ''' </summary>
    Private itemCompositesField() As ItemComposite

    ''' <remarks/>
    Public Property ItemComposites() As ItemComposite()
      Get
        Return Me.itemCompositesField
      End Get
      Set(value As ItemComposite())
        Me.itemCompositesField = value
      End Set
    End Property
  End Class


End Namespace
