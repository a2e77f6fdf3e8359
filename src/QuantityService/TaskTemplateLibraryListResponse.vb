Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class TaskTemplateLibraryListResponse
    Inherits System.Object

    ''' <summary>
    ''' Sits inside a TaskTemplates wrapper with one child per template. Absent gives Nothing and an
    ''' empty wrapper gives a zero-length array.
    ''' </summary>
    Private taskTemplatesField() As TaskTemplate

    ''' <remarks/>
    Public Property TaskTemplates() As TaskTemplate()
      Get
        ' Returns the stored array itself, so changes a caller makes to its elements change this
        ' response.
        Return Me.taskTemplatesField
      End Get
      Set(value As TaskTemplate())
        Me.taskTemplatesField = value
      End Set
    End Property
  End Class

End Namespace
