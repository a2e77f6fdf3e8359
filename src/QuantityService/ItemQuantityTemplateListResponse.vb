' Wraps an array of ItemTemplate, templates only with no instances, as one XML element for
' XmlSerializer.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ItemQuantityTemplateListResponse

    Inherits System.Object

    ''' <summary>
    ''' Each entry is an ItemTemplate element whose ID and Name arrive as attributes. The array is
    ''' stored by reference and may be Nothing.
    ''' </summary>
    Private itemTemplatesField() As ItemTemplate

    ''' <remarks/>
    Public Property ItemTemplates() As ItemTemplate()
      Get
        Return Me.itemTemplatesField
      End Get
      Set(value As ItemTemplate())
        Me.itemTemplatesField = value
      End Set
    End Property
  End Class


End Namespace
