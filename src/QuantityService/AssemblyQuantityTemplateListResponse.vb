' Carries only AssemblyTemplate entries, without instances, as one XML element holding an
' AssemblyTemplate child for each array entry.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class AssemblyQuantityTemplateListResponse
    Inherits System.Object

    ''' <summary>
    ''' Setting Nothing makes XmlSerializer leave the element out. Setting an empty array writes an
    ''' empty element, which reads back as a zero-length array.
    ''' </summary>
    Private assemblyTemplatesField() As AssemblyTemplate

    ''' <remarks/>
    Public Property AssemblyTemplates() As AssemblyTemplate()
      Get
        Return Me.assemblyTemplatesField
      End Get
      Set(value As AssemblyTemplate())
        Me.assemblyTemplatesField = value
      End Set
    End Property
  End Class

End Namespace
