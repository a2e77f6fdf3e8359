Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class AddChildAssemblyTemplateListResponse
    Inherits System.Object

    ''' <summary>
    ''' Holds the templates this response carries. The array has the same shape as in
    ''' AddAssemblyTemplateListResponse, but the two classes are separate types.
    ''' </summary>
    Private assemblyTemplatesField() As AssemblyTemplate

    ''' <remarks/>
    Public Property AssemblyTemplates() As AssemblyTemplate()
      Get
        ' No copy is made, so the caller and this object share one array.
        Return Me.assemblyTemplatesField
      End Get
      Set(value As AssemblyTemplate())
        ' Stores any array as given, including one of length zero, or Nothing.
        Me.assemblyTemplatesField = value
      End Set
    End Property
  End Class

End Namespace
