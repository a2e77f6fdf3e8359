' Holds an array of item templates, without instances, as one XML element, with each entry written
' as an ItemTemplate child.
Imports System.ComponentModel

Namespace QuantityService


  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ChildItemQuantityTemplateListResponse

    Inherits System.Object

    ''' <summary>
    ''' The element type is spelled with its full namespace path, unlike the short ItemTemplate used
    ''' by ItemQuantityTemplateListResponse, so a namespace rename must also touch this line.
    ''' </summary>
    Private itemTemplatesField() As VelroLio.QuantityService.ItemTemplate

    ''' <remarks/>
    Public Property ItemTemplates() As VelroLio.QuantityService.ItemTemplate()
      Get
        Return Me.itemTemplatesField
      End Get
      Set(value As VelroLio.QuantityService.ItemTemplate())
        Me.itemTemplatesField = value
      End Set
    End Property
  End Class


End Namespace
